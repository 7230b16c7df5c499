' Installs audit triggers on the application's master tables so that changes to their rows write
' entries into tbluserLog. The single private method sends pairs of statements through one
' sqlControl instance: a Drop for a trigger name, then the Create for that same name, so running
' it again replaces every trigger with the text held here. Most triggers are declared for insert,
' update and delete, while the item master and ledger triggers are declared for Delete only. Every
' trigger follows one shape: it classifies the statement from INSERTED and DELETED, copies the
' row's name, id, user, system and timestamp columns into variables, looks the user name up in
' tbluserMaster, and inserts one log row tagged with a type number and window name chosen per
' table. The pairs do not depend on one another, so order matters only within each pair.
Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no input and returns nothing; its whole effect is on the database schema, through 25
    ''' drop-and-create pairs, 50 Execute calls in all. Each Create goes in its own Execute because
    ''' SQL Server requires CREATE TRIGGER to be the first statement of its batch. A table named
    ''' inside a trigger body, such as tbluserLog, may be missing when the Create runs; the error
    ''' then comes when the trigger fires. The table after ON must already exist, or that one Create
    ''' fails and is skipped. When editing a SQL string, keep a space at each seam between
    ''' concatenated pieces, or two words fuse into one token.
    ''' </summary>
    Private Sub userlogtrigger()
        ' Any Execute that fails is passed over and the next statement runs. This lets a Drop fail
        ' without effect on a database where the trigger does not exist yet. It also means a
        ' Create that fails leaves that table with no audit trigger while the method carries on to
        ' the next table.
        On Error Resume Next
        ' This one sqlControl instance runs every drop and create below, so the setting on the
        ' next line holds for all of them.
        Dim cmd As New sqlControl
        ' Set before the first Execute so it covers every statement. On a new database every Drop
        ' below fails, because no trigger of that name exists yet.
        cmd.ShowExceptionAutomatically = False
        ' Must run before the matching Create, because CREATE TRIGGER fails when a trigger of that
        ' name already exists. This Drop names no schema, so it resolves through the connection's
        ' default schema, unlike the [dbo]-qualified drops below.
        cmd.Execute("Drop Trigger Trg_ItemmasterUserLog")

        ' Item master trigger. All triggers built here share one pattern. @Action is 'U' when both
        ' INSERTED and DELETED hold rows, 'I' when only INSERTED does, and 'D' when only DELETED
        ' does. It is NULL when the statement touched no rows; then no branch matches and nothing
        ' is logged. Fields are read into scalar variables from INSERTED (insert, update) or from
        ' DELETED (delete), and at most one tbluserLog row is written per statement. When one
        ' statement affects several rows, each variable holds a value from just one of them, so a
        ' single log row stands for the whole statement. Here UniqueFiledValue is ItemCode, RefId
        ' is itemID, 502 goes into both VchtypeId and parentVchtypeId, and WindowName is
        ' 'ItemMaster'.
        cmd.Execute("Create trigger [dbo].[Trg_ItemmasterUserLog]  ON  [dbo].[tblItemMaster] for Delete " & _
             " as " & _
             " Declare @ItemName Varchar(100) " & _
             " Declare @ItemId Int " & _
             " Declare @ItemCode varchar(50) " & _
             " DECLARE @Action as char(1) " & _
             "  " & _
             " Declare @UserID int " & _
             " Declare @Systemname Varchar(50) " & _
             " Declare @Lastdate Datetime " & _
             " Declare @Lasttime Datetime " & _
             " Declare @Username Varchar(50) " & _
             "     " & _
             " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED) " & _
             "                                    AND EXISTS(SELECT * FROM DELETED) " & _
             "                                 THEN 'U' " & _
             " WHEN EXISTS(SELECT * FROM INSERTED)     " & _
             "         THEN 'I'  " & _
             "                      " & _
             " WHEN EXISTS(SELECT * FROM DELETED)     " & _
             "   THEN 'D'           " & _
             " END) " & _
             "  " & _
             " if @Action = 'U' or @Action = 'I'    " & _
             "  " & _
             " begin" & _
             "  " & _
             "		 Select @ItemName = Itemname , @ItemCode = ItemCode , @ItemId = itemID, " & _
             "@UserID =userID , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
             "  " & _
             "	 select @Username = username from tbluserMaster where userID = @UserId " & _
             "	end " & _
             " if @Action = 'D'     " & _
             " begin" & _
             " " & _
             " Select @ItemName = Itemname , @ItemCode = ItemCode , @ItemId = itemID," & _
             "@UserID =userID , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted " & _
             "  " & _
             "  " & _
             " select @Username = username from tbluserMaster where userID = @UserId" & _
             " Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@ItemName , @Lastdate ,@LastTime ,'Delete'," & _
             " 'Deleted Item ' + @Itemname , 502 , 502,@ItemCode,@ItemId , @UserID ,@Systemname,'ItemMaster' ,@Username ) " & _
             "" & _
             " end " & _
             " if @Action = 'I'" & _
             " begin" & _
             " Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@ItemName , @Lastdate ,@LastTime " & _
             " ,'Insert','Insert New Item ' + @Itemname ,502,502,@ItemCode,@ItemId , @UserID ,@Systemname,'ItemMaster',@Username) " & _
             " end" & _
             " if @Action = 'U'" & _
             " begin" & _
             " Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@ItemName ,  @Lastdate ,@LastTime ,'Update','Updated Item ' + @Itemname,502,502,@ItemCode,@ItemId  , @UserID ,@Systemname,'ItemMaster',@Username) " & _
             " end ")

        ' Drop before create, as for the item trigger. The bracketed [dbo] name removes only the
        ' trigger in the dbo schema.
        cmd.Execute("Drop trigger [dbo].[Trg_CategoryUserLog] ")
        ' Category trigger. DateOf and Timeof are copied from the row's LastUpdateDate and
        ' LastUpdateTime, not from the server clock. The logged time is therefore whatever the
        ' application last stored on the row, and it is NULL if the row carries none. The category
        ' name fills both NewData and UniqueFiledValue, RefId is categoryId, and 514 goes into
        ' both type columns.
        cmd.Execute("Create trigger [dbo].[Trg_CategoryUserLog]  ON  [dbo].tblCategories for Insert,update,Delete" & _
             " as" & _
             " Declare @CategoryName Varchar(100)" & _
             " Declare @CategoryID Int" & _
              " DECLARE @Action as char(1) " & _
             " " & _
              " Declare @UserID int" & _
             " Declare @Systemname Varchar(50)" & _
             " Declare @Lastdate Datetime" & _
             " Declare @Lasttime Datetime" & _
             " Declare @Username Varchar(50) " & _
             "  " & _
             " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
             " AND EXISTS(SELECT * FROM DELETED)     " & _
             "                                        " & _
             " THEN 'U'        " & _
             " WHEN EXISTS(SELECT * FROM INSERTED)         " & _
             " THEN 'I' " & _
             " WHEN EXISTS(SELECT * FROM DELETED)    " & _
             " THEN 'D'           END) " & _
             " " & _
             " if @Action = 'U' or @Action = 'I'    " & _
             "    " & _
             " begin" & _
             "			 Select @CategoryName = Category , @CategoryID  = categoryId ,@UserID =userID , @Systemname = SystemName , " & _
             "@Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED   " & _
             " select @Username = username from tbluserMaster where userID = @UserId" & _
             " end" & _
             " if @Action = 'D'     " & _
             " begin" & _
             "			 Select @CategoryName = Category , @CategoryID  = categoryId ,@UserID =userID , @Systemname = SystemName , " & _
             "@Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
             " select @Username = username from tbluserMaster where userID = @UserId" & _
             " Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@CategoryName , @Lastdate ,@LastTime ,'Delete'," & _
             " 'Deleted category ' + @CategoryName , 514 , 514,@CategoryName,@categoryId , @UserID ,@Systemname,'Category' ,@Username ) " & _
             "  " & _
             " end" & _
             " if @Action = 'I'" & _
             " begin" & _
             " Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@CategoryName , @Lastdate ,@LastTime " & _
             " ,'Insert','Insert New category ' + @CategoryName ,514,514,@CategoryName,@categoryId , @UserID ,@Systemname,'Category',@Username) " & _
             " end" & _
             " if @Action = 'U'" & _
             " begin" & _
             " Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@CategoryName ,  @Lastdate ,@LastTime ,'Update','Updated category ' + @CategoryName,514,514,@CategoryName,@categoryId  , @UserID ,@Systemname,'Category',@Username) " & _
             " end ")

        ' Dropped by its schema-qualified name; if no such trigger exists the error is skipped and
        ' the Create below runs anyway. Worked case for the Create: inserting one tblAgent row
        ' with AgentName 'North', AgentCode 'A01' and AgentId 7 leaves INSERTED with one row and
        ' DELETED empty, so @Action is 'I'. The I/U block fills the variables, the D block is
        ' skipped, and the 'I' block writes NewData 'North', Action 'Insert', ActionDescription
        ' 'Insert New Agent North', 501 twice, UniqueFiledValue 'A01', RefId 7 and WindowName
        ' 'Agent'. AgentName and AgentCode land in Varchar(100) variables, which keep only the
        ' first 100 characters of a longer value.
        cmd.Execute("Drop trigger [dbo].[Trg_AgentUserLog]")
        ' Agent trigger. On delete, the user, system name and time come from the removed row as
        ' DELETED holds it, that is, from the values saved by its last insert or update.
        ' UniqueFiledValue is AgentCode, RefId is AgentId, and 501 goes into both type columns.
        cmd.Execute("Create trigger [dbo].[Trg_AgentUserLog]  ON  [dbo].tblAgent for Insert,update,Delete" & _
             " as" & _
             " Declare @AgentName Varchar(100)" & _
             " Declare @AgentCode Varchar(100)" & _
             " Declare @AgentID Int" & _
             " DECLARE @Action as char(1) " & _
             " " & _
              " Declare @UserID int" & _
             " Declare @Systemname Varchar(50)" & _
             " Declare @Lastdate Datetime" & _
             " Declare @Lasttime Datetime" & _
             " Declare @Username Varchar(50) " & _
             "  " & _
             "     " & _
             " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)     " & _
             "             AND EXISTS(SELECT * FROM DELETED)           " & _
             "                          " & _
             " THEN 'U' " & _
             " WHEN EXISTS(SELECT * FROM INSERTED)         " & _
             " THEN 'I' " & _
             " WHEN EXISTS(SELECT * FROM DELETED)    " & _
             " THEN 'D'           END) " & _
             "			if @Action = 'U' or @Action = 'I'    " & _
             "			 " & _
             "			begin" & _
             " 			 Select @AgentName = AgentName , @AgentID  = AgentId ,@AgentCode  = AgentCode ,@UserID =userID , @Systemname = SystemName , " & _
             "@Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
             "			 select @Username = username from tbluserMaster where userID = @UserId " & _
             "			end" & _
             "			if @Action = 'D'     " & _
             "			begin" & _
             "			 " & _
             " 			 Select @AgentName = AgentName , @AgentID  = AgentId ,@AgentCode  = AgentCode ,@UserID =userID , @Systemname = SystemName , " & _
             "@Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
             "			  select @Username = username from tbluserMaster where userID = @UserId" & _
             "			 Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@AgentName , @Lastdate ,@LastTime ,'Delete', " & _
             "'Deleted Agent ' + @AgentName , 501 , 501,@AgentCode,@AgentId , @UserID ,@Systemname,'Agent' ,@Username )  " & _
             "			end" & _
             "			if @Action = 'I'  " & _
             "			begin          " & _
             "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@AgentName , @Lastdate ,@LastTime " & _
             " ,'Insert','Insert New Agent ' + @AgentName ,501,501,@AgentCode,@AgentId , @UserID ,@Systemname,'Agent',@Username)  " & _
             "			end" & _
             "			if @Action = 'U'  " & _
             "			begin          " & _
             "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@AgentName ,  @Lastdate ,@LastTime ,'Update','Updated Agent ' + @AgentName,501,501,@AgentCode,@AgentId  , @UserID ,@Systemname,'Agent',@Username)  " & _
             "			end ")

        ' For an UPDATE both pseudo-tables hold rows, so @Action is 'U' and the variables come
        ' from INSERTED, which carries the values after the change. Renaming area 4 from 'East' to
        ' 'Eastside' therefore logs NewData 'Eastside' and ActionDescription 'Updated Area
        ' Eastside', with 4 in both UniqueFiledValue and RefId; the old name appears nowhere in
        ' the log row. For inserts and updates the user is the UserID on the new row image, so an
        ' UPDATE that does not set UserID is logged under whichever user value the row already
        ' held, for example 5 even when a different user ran the statement.
        cmd.Execute("Drop trigger [dbo].[Trg_AreaUserLog] ")
        ' Area trigger. Both UniqueFiledValue and RefId take AreaID, and 521 goes into both type
        ' columns. The Username lookup leaves @Username NULL when the row's UserID is NULL or
        ' matches no tbluserMaster row. The log row is still written, with a NULL Username.
        cmd.Execute("Create trigger [dbo].[Trg_AreaUserLog]  ON  [dbo].tblArea for Insert,update,Delete" & _
               " as" & _
               " Declare @AreaName Varchar(100)" & _
               " Declare @AreaCode Varchar(100)" & _
               " Declare @AreaID Int" & _
               " DECLARE @Action as char(1) " & _
               " " & _
               " Declare @UserID int" & _
               " Declare @Systemname Varchar(50)" & _
               " Declare @Lastdate Datetime" & _
               " Declare @Lasttime Datetime" & _
               " Declare @Username Varchar(50) " & _
               "   " & _
               " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                         " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                            " & _
               " THEN 'U'  " & _
               "               " & _
               "              " & _
               " WHEN EXISTS(SELECT * FROM INSERTED)         " & _
               " THEN 'I'   " & _
               "                 " & _
               "                                                 " & _
               "             " & _
               " WHEN EXISTS(SELECT * FROM DELETED)    " & _
               " THEN 'D'           END) " & _
               "			if @Action = 'U' or @Action = 'I'    " & _
               "			 " & _
               "			begin" & _
               " " & _
               "			 Select @AreaName = Area , @AreaID  = AreaID  ,@UserID =userID , @Systemname = SystemName , " & _
               "@Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId " & _
               "			end" & _
               "			if @Action = 'D'     " & _
               "			begin " & _
               "" & _
               "			 Select @AreaName = Area , @AreaID  = AreaID, @UserID =userID , @Systemname = SystemName , " & _
               "@Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId" & _
               "			 Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@AreaName , @Lastdate ,@LastTime ,'Delete', " & _
               "'Deleted Area ' + @AreaName , 521 , 521,@AReaId,@AReaId , @UserID ,@Systemname,'Area' ,@Username )  " & _
               "			end" & _
               "			if @Action = 'I'  " & _
               "			begin          " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@AreaName , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Area ' + @AreaName ,521,521,@AReaId,@AReaId , @UserID ,@Systemname,'Area',@Username)  " & _
               "			end" & _
               "			if @Action = 'U'  " & _
               "			begin          " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@AreaName ,  @Lastdate ,@LastTime ,'Update','Updated Area ' + @AreaName,521,521,@AReaId,@AReaId  , @UserID ,@Systemname,'Area',@Username)" & _
               "			end")

        ' Worked delete: group 3 named 'Assets' writes NewData 'Assets', Action 'Delete',
        ' ActionDescription 'Deleted Account Group Assets', 3 as both UniqueFiledValue and RefId,
        ' 506 twice and WindowName 'AccountGroup'. The delete branch reads DELETED, looks up the
        ' user and inserts all inside one block. The insert and update paths instead share one
        ' earlier read block and then each pick their own insert further down. A change to the
        ' columns read must therefore be made in both read statements, and the shared read block
        ' must stay ahead of the 'I' and 'U' insert blocks.
        cmd.Execute("Drop trigger [dbo].[Trg_AccountGroupUserLog]  ")
        ' Account group trigger. The text columns are built with +. Under the default setting
        ' where joining NULL yields NULL, a NULL AccountGroup makes both NewData and
        ' ActionDescription NULL. For example, 'Deleted Account Group ' + NULL gives NULL, not
        ' 'Deleted Account Group '. AccountGroupId fills both UniqueFiledValue and RefId, and 506
        ' goes into both type columns.
        cmd.Execute("Create trigger [dbo].[Trg_AccountGroupUserLog]  ON  [dbo].tblAccountGroup for Insert,update,Delete" & _
                " as" & _
                " Declare @AccountGroup Varchar(100)" & _
                " Declare @Nature Varchar(100)" & _
                " Declare @AccountGroupId Int" & _
                " DECLARE @Action as char(1) " & _
                " " & _
                 " Declare @UserID int " & _
                "  Declare @Systemname Varchar(50) " & _
                "  Declare @Lastdate Datetime " & _
                "  Declare @Lasttime Datetime" & _
                " Declare @Username Varchar(50) " & _
                "      " & _
                " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)     " & _
                "                                    AND EXISTS(SELECT * FROM DELETED)     " & _
                "                              " & _
                " THEN 'U'							 " & _
                "                           " & _
                " WHEN EXISTS(SELECT * FROM INSERTED)         " & _
                " THEN 'I'						   " & _
                "                            " & _
                "WHEN EXISTS(SELECT * FROM DELETED)    " & _
                " THEN 'D'           END)" & _
                "			if @Action = 'U' or @Action = 'I'    " & _
                "			 " & _
                "			begin								" & _
                " Select @AccountGroup = AccountGroup  , @AccountGroupId  = AccountGroupId , @Nature = Nature   ,@UserID =userID , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED" & _
                "			 select @Username = username from tbluserMaster where userID = @UserId " & _
                "			end" & _
                "			if @Action = 'D'     " & _
                "			begin			 " & _
                "			 Select  @AccountGroup = AccountGroup  , @AccountGroupId  = AccountGroupId , @Nature = Nature, @UserID =userID , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
                "			  select @Username = username from tbluserMaster where userID = @UserId" & _
                "			 Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@AccountGroup , @Lastdate ,@LastTime ,'Delete', 'Deleted Account Group ' + @AccountGroup , 506 , 506,@AccountGroupID,@AccountGroupID , @UserID ,@Systemname,'AccountGroup' ,@Username )" & _
                "			end" & _
                "			if @Action = 'I'  " & _
                "			begin         " & _
                "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@AccountGroup , @Lastdate ,@LastTime " & _
                " ,'Insert','Insert New Account Group ' + @AccountGroup ,506,506,@AccountGroupID,@AccountGroupID , @UserID ,@Systemname,'AccountGroup',@Username)" & _
                "			end" & _
                "			if @Action = 'U'  " & _
                "			begin         " & _
                "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@AccountGroup ,  @Lastdate ,@LastTime ,'Update','Updated Account Group ' + @AccountGroup,506,506,@AccountGroupID,@AccountGroupID  , @UserID ,@Systemname,'AccountGroup',@Username) " & _
                "			end ")

        ' Worked update: a row with UserName 'clerk', UserID 12 and ID 3 gives NewData and
        ' UniqueFiledValue 'clerk', RefId 12 and log UserId 3, and @Username becomes the username
        ' of the tbluserMaster row whose userID is 3. ActionDescription uses three differently
        ' worded prefixes, 'Deleted User Password change ', 'Insert New User Password ' and
        ' 'Updated User Password  ' with two trailing spaces, so any search of the log by text
        ' needs all three. The log row goes to tbluserLog rather than tbluserMaster, so this
        ' trigger does not fire itself.
        cmd.Execute("Drop trigger [dbo].[Trg_UserPasswordUserLog] ")
        ' User master trigger. As the code stands, @userNameId is read from the UserID column and
        ' goes to RefId. The user written to the log as UserId is read from the ID column. The
        ' Username lookup reads tbluserMaster, the very table this trigger is on. Inside an AFTER
        ' trigger that table already shows the change, so the lookup sees the new name on update
        ' and finds no deleted row on delete. Entries use 512 and WindowName 'Change Password'.
        cmd.Execute("Create trigger [dbo].[Trg_UserPasswordUserLog]  ON  [dbo].tblUserMaster for Insert,update,Delete" & _
               " as" & _
               " Declare @UserChangeName Varchar(100)" & _
               " Declare @userNameId Int" & _
               " DECLARE @Action as char(1) " & _
               " " & _
               " Declare @UserID int" & _
               " Declare @Systemname Varchar(50)" & _
               " Declare @Lastdate Datetime" & _
               " Declare @Lasttime Datetime" & _
                " Declare @Username Varchar(50) " & _
               "      " & _
               " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                       " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               " THEN 'U' 							 " & _
               "                           " & _
               " WHEN EXISTS(SELECT * FROM INSERTED)         " & _
               " THEN 'I'															 " & _
               "                           " & _
               " WHEN EXISTS(SELECT * FROM DELETED)    " & _
               " THEN 'D'           END) " & _
               "			if @Action = 'U' or @Action = 'I'     " & _
               "			 " & _
               "			begin					 " & _
               "			 Select @UserChangeName = UserName   , @userNameId = UserID   ,@UserID =ID , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId " & _
               "			end" & _
               "			if @Action = 'D'     " & _
               "			begin			 " & _
               "			 Select @UserChangeName = UserName   , @userNameId = UserID, @UserID =ID , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId" & _
               "			 Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@UserChangeName , @Lastdate ,@LastTime ,'Delete'," & _
               " 'Deleted User Password change ' + @UserChangeName , 512 , 512,@UserChangeName,@userNameId , @UserID ,@Systemname,'Change Password' ,@Username ) " & _
               "			end" & _
               "			if @Action = 'I'  " & _
               "			begin         " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@UserChangeName , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New User Password ' + @UserChangeName ,512,512,@UserChangeName,@userNameId , @UserID ,@Systemname,'Change Password',@Username) " & _
               "			end" & _
               "			if @Action = 'U'  " & _
               "			begin         " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@UserChangeName ,  @Lastdate ,@LastTime ,'Update','Updated User Password  ' + @UserChangeName,512,512,@UserChangeName,@userNameId  , @UserID ,@Systemname,'Change Password',@Username) " & _
               "			end ")

        ' The name comes from CCNAME and the id from CCID. The wording differs by action: deletes
        ' say 'Deleted Cost Centre Name  ', inserts 'Insert New Cost Center  ' and updates
        ' 'Updated Cost Center  ', each followed by the name. For example, an insert of 'Head
        ' Office' with CCID 2 gives 'Insert New Cost Center  Head Office', with the two spaces the
        ' literal holds, and 2 in UniqueFiledValue and RefId. WindowName is 'Cost Centre' with a
        ' space, unlike single-word window names such as 'Currency'. CCNAME is read into
        ' Varchar(100).
        cmd.Execute("Drop trigger [dbo].[Trg_CostCentreUserLog]")
        ' Cost centre trigger. The log insert runs inside the same transaction as the statement
        ' that fired the trigger. If it fails, for example because a tbluserLog column was
        ' renamed, the change to tblcostcentre is rolled back with it. CCID fills both
        ' UniqueFiledValue and RefId, and 507 goes into both type columns.
        cmd.Execute("Create trigger [dbo].[Trg_CostCentreUserLog]  ON  [dbo].tblcostcentre for Insert,update,Delete" & _
              " as" & _
              " Declare @CostCentreName Varchar(100)" & _
              " Declare @CCId Int" & _
              " DECLARE @Action as char(1) " & _
              " " & _
              " Declare @UserID int" & _
              " Declare @Systemname Varchar(50)" & _
              " Declare @Lastdate Datetime" & _
              " Declare @Lasttime Datetime" & _
                " Declare @Username Varchar(50) " & _
              "         " & _
              " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
              "                                                         " & _
              " AND EXISTS(SELECT * FROM DELETED)     " & _
              "                              " & _
              "   THEN 'U' 							 " & _
              "                           " & _
              "  WHEN EXISTS(SELECT * FROM INSERTED)         " & _
              "   THEN 'I'															 " & _
              "                           " & _
              "   WHEN EXISTS(SELECT * FROM DELETED)    " & _
              "  THEN 'D'           END) " & _
              "			if @Action = 'U' or @Action = 'I'     " & _
              "			 " & _
              "			begin						 " & _
              "			 Select @CostCentreName = CCNAME   , @CCID = CCID ,@UserID = UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
              "			 select @Username = username from tbluserMaster where userID = @UserId " & _
              "			end" & _
              "			if @Action = 'D'     " & _
              "			begin			 " & _
              "			 Select @CostCentreName = CCNAME   , @CCID = CCID,@UserID = UserID, @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
              "			  select @Username = username from tbluserMaster where userID = @UserId" & _
              "			 Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@CostCentreName , @Lastdate ,@LastTime ,'Delete'," & _
              " 'Deleted Cost Centre Name  ' + @CostCentreName , 507 , 507,@ccid,@ccid , @UserID ,@Systemname,'Cost Centre' ,@Username ) " & _
              "			end" & _
              "			if @Action = 'I'  " & _
              "			begin         " & _
              "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@CostCentreName , @Lastdate ,@LastTime " & _
              " ,'Insert','Insert New Cost Center  ' + @CostCentreName ,507,507,@ccid,@ccid , @UserID ,@Systemname,'Cost Centre',@Username) " & _
              "			end" & _
              "			if @Action = 'U'  " & _
              "			begin         " & _
              "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@CostCentreName ,  @Lastdate ,@LastTime ,'Update','Updated Cost Center  ' + @CostCentreName,507,507,@ccid,@ccid  , @UserID ,@Systemname,'Cost Centre',@Username) " & _
              "			end ")

        ' FormalName feeds this trigger and is also looked up in tblCurrency by the currency
        ' detail trigger further down when that one fires. After a currency is renamed, detail
        ' entries written from then on show the new name, while earlier entries keep the old text.
        ' Worked delete: currency 3 with FormalName 'Euro' gives NewData 'Euro', ActionDescription
        ' 'Deleted Currency   Euro' with the three spaces from the literal, 508 twice, and 3 in
        ' both UniqueFiledValue and RefId. The read for inserts and updates ends in the I/U block
        ' and the matching inserts sit in later blocks, so these blocks must stay in this order.
        cmd.Execute("Drop trigger [dbo].[Trg_CurrencyUserLog]")
        ' Currency trigger. The name logged is FormalName, CurrencyID fills both UniqueFiledValue
        ' and RefId, and 508 goes into both type columns.
        cmd.Execute("Create trigger [dbo].[Trg_CurrencyUserLog]  ON  [dbo].tblCurrency for Insert,update,Delete" & _
               " as" & _
               " Declare @CurrencyName Varchar(100)  " & _
               " Declare @CurrencyId Int  " & _
               " DECLARE @Action as char(1)   " & _
               " Declare @UserID int  " & _
               " Declare @Systemname Varchar(50)  " & _
               " Declare @Lastdate Datetime  " & _
               " Declare @Lasttime Datetime  " & _
                " Declare @Username Varchar(50) " & _
               "            " & _
               " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                         " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "  THEN 'U'  							 " & _
               "                           " & _
               " WHEN EXISTS(SELECT * FROM INSERTED)         " & _
               " THEN 'I'  															 " & _
               "                           " & _
               "  WHEN EXISTS(SELECT * FROM DELETED)    " & _
               " THEN 'D'           END) " & _
               " " & _
               "			if @Action = 'U' or @Action = 'I'     " & _
               "			 " & _
               "			begin						 " & _
               " " & _
               "			 Select @CurrencyName = FormalName   , @CurrencyID = CurrencyID ,@UserID = UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED   " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId  " & _
               "			end  " & _
               "			if @Action = 'D'     " & _
               "			begin			 " & _
               "			 Select @CurrencyName = FormalName   , @CurrencyID = CurrencyID ,@UserID = UserID , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId  " & _
               "			 Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@CurrencyName , @Lastdate ,@LastTime ,'Delete'," & _
               " 'Deleted Currency   ' + @CurrencyName , 508 , 508,@CurrencyId,@CurrencyId , @UserID ,@Systemname,'Currency' ,@Username )  " & _
               "			end" & _
               "			if @Action = 'I'  " & _
               "			begin         " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@CurrencyName , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Currency   ' + @CurrencyName ,508,508,@CurrencyId,@CurrencyId , @UserID ,@Systemname,'Currency',@Username)  " & _
               "			end" & _
               "			if @Action = 'U'  " & _
               "			begin         " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@CurrencyName ,  @Lastdate ,@LastTime ,'Update','Updated Currency  ' + @CurrencyName,508,508,@CurrencyId ,@CurrencyId  , @UserID ,@Systemname,'Currency',@Username)  " & _
               "			end")

        ' Reads name, EmpID, UserID, SystemName and the two LastUpdate columns from tblemployee.
        ' Worked insert: EmpID 15 with name 'Staff A' gives NewData 'Staff A', ActionDescription
        ' 'Insert New Employee   Staff A' with three spaces from the literal, 503 twice, 15 in
        ' both UniqueFiledValue and RefId, and WindowName 'Employee'. The name is held in
        ' Varchar(100), so longer values are cut to 100 characters. On update the text uses
        ' 'Updated Employee  ' with two spaces, so the spacing differs between insert and update
        ' entries.
        cmd.Execute("Drop trigger [dbo].[Trg_EmployeeUserLog]")
        ' Employee trigger. The name comes from the column "name", EmpID fills both
        ' UniqueFiledValue and RefId, and 503 goes into both type columns.
        cmd.Execute("Create trigger [dbo].[Trg_EmployeeUserLog]  ON  [dbo].tblemployee for Insert,update,Delete" & _
               " as" & _
               " Declare @EmployeeName Varchar(100) 	Declare @EmployeeId Int " & _
               "	Declare @EmployeeCode varchar(50) " & _
               "	DECLARE @Action as char(1)  " & _
               "	Declare @UserID int " & _
               "	Declare @Systemname Varchar(50) " & _
               "	Declare @Lastdate Datetime " & _
               "	Declare @Lasttime Datetime " & _
               "	Declare @Username Varchar(50)  " & _
               "        " & _
               "	SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                        " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U' 						 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)         " & _
               "	THEN 'I' 															 " & _
               "	               " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)    " & _
               "	THEN 'D'           END) " & _
               "	if @Action = 'U' or @Action = 'I'     " & _
               "	 " & _
               "	begin					 " & _
               "	 Select @EmployeeName = name   , @EmployeeId =EmpID ,@UserID = UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
               "	 select @Username = username from tbluserMaster where userID = @UserId " & _
               "	end" & _
               "	if @Action = 'D'     " & _
               "	begin			 " & _
               "	 Select  @EmployeeName = name   , @EmployeeId =EmpID ,@UserID = UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
               "		  select @Username = username from tbluserMaster where userID = @UserId" & _
               "			 Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@EmployeeName , @Lastdate ,@LastTime ,'Delete'," & _
               " 'Deleted Employee   ' + @EmployeeName , 503 , 503,@EmployeeId ,@EmployeeId , @UserID ,@Systemname,'Employee' ,@Username )  " & _
               "	end" & _
               "	if @Action = 'I'  " & _
               "	begin " & _
               "	Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@EmployeeName , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Employee   ' + @EmployeeName ,503,503,@EmployeeId,@EmployeeId , @UserID ,@Systemname,'Employee',@Username)  " & _
               "	end" & _
               "	if @Action = 'U'  " & _
               "	begin " & _
               "	Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@EmployeeName ,  @Lastdate ,@LastTime ,'Update','Updated Employee  ' + @EmployeeName,503,503,@EmployeeId ,@EmployeeId  , @UserID ,@Systemname,'Employee',@Username)  " & _
               "	end")

        ' FinishedItemId, RawMaterialItemID and ID are read from the row, and the two names are
        ' fetched from tblitemmaster at fire time. A log row therefore shows the item names
        ' current when the group row changed, and later renames of those items leave it unchanged.
        ' Worked update of ID 40 linking finished item 9 'Cake' to raw item 11 'Flour': NewData
        ' 'Cake Flour', ActionDescription 'Updated Group Item  Cake Flour', UniqueFiledValue 9,
        ' RefId 40, 528 twice, WindowName 'GroupItem'. Two group rows for the same finished item
        ' share UniqueFiledValue but differ in RefId.
        cmd.Execute("Drop trigger [dbo].[Trg_GroupItemUserLog] ")
        ' Group item trigger. The row holds only ids, so both item names are looked up in
        ' tblitemmaster when the trigger fires. NewData is finished name + ' ' + raw name; for
        ' example 'Cake' and 'Flour' give 'Cake Flour'. If either id has no row in tblitemmaster,
        ' that name stays NULL, and NewData and ActionDescription become NULL. UniqueFiledValue is
        ' FinishedItemId, RefId is the row's ID, and 528 goes into both type columns.
        cmd.Execute("create trigger [dbo].[Trg_GroupItemUserLog]  ON  [dbo].tblGroupItemMaster for Insert,update,Delete" & _
               " as	Declare @FinishedItemName Varchar(100)  	Declare @FinishedItemId int	Declare @RawItemId Int	Declare @RawItemName Varchar(100)	Declare @ID int	Declare @Unit  Varchar(50)	Declare @Action as char(1)  	Declare @UserID int	Declare @Systemname Varchar(50)	Declare @Lastdate Datetime	Declare @Lasttime Datetime	Declare @Username Varchar(50)           SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                        " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U' 						 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)         " & _
               "	THEN 'I' 															 " & _
               "	               " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)    " & _
               "	THEN 'D'           END) " & _
               "			if @Action = 'U' or @Action = 'I'     " & _
               "			 " & _
               "			begin					 " & _
               "			 Select @FinishedItemId = FinishedItemId   , @RawItemId =RawMaterialItemID ,@ID = ID  ,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId " & _
               "			 select @FinishedItemName = ItemName from tblitemmaster where Itemid = @FinishedItemId " & _
               "			  select @RawItemName = ItemName from tblitemmaster where Itemid = @RawItemId " & _
               "			end" & _
               "			if @Action = 'D'     " & _
               "			begin			 " & _
               "			 Select @FinishedItemId = FinishedItemId   , @RawItemId =RawMaterialItemID ,@ID = ID,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId " & _
               "			   select @FinishedItemName = ItemName from tblitemmaster where Itemid = @FinishedItemId " & _
               "			    select @RawItemName = ItemName from tblitemmaster where Itemid = @RawItemId " & _
               "			 Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@FinishedItemName   + ' ' + @RawItemName  , @Lastdate ,@LastTime ,'Delete'," & _
               " 'Deleted Group Item   ' + @FinishedItemName   + ' ' + @RawItemName  , 528 , 528,@FinishedItemId ,@ID , @UserID ,@Systemname,'GroupItem' ,@Username )  " & _
               "			end" & _
               "			if @Action = 'I'  " & _
               "			begin         " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@FinishedItemName   + ' ' + @RawItemName  , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Group Item   ' + @FinishedItemName   + ' ' + @RawItemName  ,528,528,@FinishedItemId,@ID , @UserID ,@Systemname,'GroupItem',@Username)  " & _
               "			end" & _
               "			if @Action = 'U'  " & _
               "			begin         " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@FinishedItemName   + ' ' + @RawItemName  ,  @Lastdate ,@LastTime ,'Update','Updated Group Item  ' + @FinishedItemName   + ' ' + @RawItemName ,528,528,@FinishedItemId ,@ID  , @UserID ,@Systemname,'GroupItem',@Username)  " & _
               "			end ")

        ' The rates are float, and a CAST of float to varchar uses the default style, which keeps
        ' at most six significant digits, so 12.3456789 appears as '12.3457' and 18 as '18'. Only
        ' UniqueFiledValue carries the rates. NewData is the name alone, and ActionDescription is
        ' the prefix plus the name, for example 'Updated Tax Class GST5'. RefId is TaxClassID.
        ' Once a rate changes, the same class logs a different UniqueFiledValue while RefId stays
        ' the same, so RefId is what links all entries of one class.
        cmd.Execute("Drop trigger [dbo].[Trg_TaxclassUserLog]")
        ' Tax class trigger. UniqueFiledValue packs the name and the four rates into one string,
        ' each float cast to Varchar(10). For example, name 'GST5' with CGST 2.5, SGST 2.5, IGST 5
        ' and VAT 0 gives 'Tax class GST5 2.5 2.5 5 0'. A NULL in any one rate or in the name
        ' makes the whole value NULL. Entries use 505 and WindowName 'Taxclass'.
        cmd.Execute("Create trigger [dbo].[Trg_TaxclassUserLog]  ON  [dbo].tblTaxclass for Insert,update,Delete" & _
    " as" & _
    "	Declare @TaxClassName Varchar(100)	Declare @TaxClassID int	Declare @CGSTTaxPer Float	Declare @SGSTTaxPer Float	Declare @IGSTTaxPer Float	Declare @VAT Float	Declare @ID int	Declare @Unit  Varchar(50)	Declare @Action as char(1)  	Declare @UserID int  	Declare @Systemname Varchar(50)  	Declare @Lastdate Datetime  	Declare @Lasttime Datetime  	Declare @Username Varchar(50)           SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
    "                                                        " & _
    " AND EXISTS(SELECT * FROM DELETED)     " & _
    "                              " & _
    "	THEN 'U'  						 " & _
    "	                           " & _
    "	WHEN EXISTS(SELECT * FROM INSERTED)         " & _
    "	THEN 'I'  															 " & _
    "	               " & _
    "	WHEN EXISTS(SELECT * FROM DELETED)    " & _
    "	THEN 'D'           END)  " & _
    "			if @Action = 'U' or @Action = 'I'     " & _
    "			 " & _
    "			begin					  " & _
    "			 Select @TaxClassName = TaxName   , @TaxClassID =TaxClassID ,@CGSTTaxPer=CGSTTaxPer,@SGSTTaxPer=SGSTTaxPer,@IGSTTaxPer=IGSTTaxPer,@VAT=VAT,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
    "			 select @Username = username from tbluserMaster where userID = @UserId  " & _
    "			end  " & _
    "			if @Action = 'D'      " & _
    "			begin			  " & _
    "			 Select @TaxClassName = TaxName   , @TaxClassID =TaxClassID ,@CGSTTaxPer=CGSTTaxPer,@SGSTTaxPer=SGSTTaxPer,@IGSTTaxPer=IGSTTaxPer,@VAT=VAT ,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted   " & _
    "			  select @Username = username from tbluserMaster where userID = @UserId  " & _
    "			  Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@TaxClassName   , @Lastdate ,@LastTime ,'Delete'," & _
    " 'Deleted Tax class ' + @TaxClassName   , 505 , 505, 'Tax class ' + @TaxClassName   + ' ' + cast(@CGSTTaxPer as Varchar(10)) + ' ' +cast( @SGSTTaxPer as Varchar(10))  + ' ' + cast( @IGSTTaxPer as Varchar(10)) + ' ' + cast( @VAT as Varchar(10)) ,@taxclassID , @UserID ,@Systemname,'Taxclass' ,@Username )   " & _
    "			end  " & _
    "			if @Action = 'I'   " & _
    "			begin          " & _
    "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@TaxClassName   , @Lastdate ,@LastTime " & _
    " ,'Insert','Insert New Tax Class ' + @TaxClassName    ,505,505,'Tax class ' + @TaxClassName   + ' ' + cast(@CGSTTaxPer as Varchar(10)) + ' ' +cast( @SGSTTaxPer as Varchar(10))  + ' ' + cast( @IGSTTaxPer as Varchar(10)) + ' ' + cast( @VAT as Varchar(10)),@TaxClassID , @UserID ,@Systemname,'Taxclass',@Username)   " & _
    "			end  " & _
    "			if @Action = 'U'   " & _
    "			begin           " & _
    "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@TaxClassName    ,  @Lastdate ,@LastTime ,'Update','Updated Tax Class ' + @TaxClassName   ,505,505,'Tax class ' + @TaxClassName   + ' ' + cast(@CGSTTaxPer as Varchar(10)) + ' ' +cast( @SGSTTaxPer as Varchar(10))  + ' ' + cast( @IGSTTaxPer as Varchar(10)) + ' ' + cast( @VAT as Varchar(10)) ,@TaxClassID  , @UserID ,@Systemname,'Taxclass',@Username)   " & _
    "			end  ")

        ' UniqueFiledValue joins 'Currency Details ', the currency name, VchDate and Conversion
        ' with spaces. Style 120 writes the date as yyyy-mm-dd hh:mi:ss, and the Varchar(10)
        ' target keeps only the first ten characters, the year-month-day part. Conversion is a
        ' float cast like the tax rates, so 1.0825 shows as '1.0825'. A NULL VchDate or Conversion
        ' makes the whole UniqueFiledValue NULL. ActionDescription carries only the prefix and the
        ' currency name, and RefId is CurrencyDetailID.
        cmd.Execute("Drop trigger [dbo].[Trg_CurrencyDetailUserLog]")
        ' Currency detail trigger. The currency name is looked up in tblCurrency by CurrencyID
        ' when the trigger fires; if there is no match, every text built from it becomes NULL.
        ' NewData is name + ' ' + detail id, so currency 'Euro' with CurrencyDetailID 12 gives
        ' 'Euro 12'. Varchar(10) holds any non-negative int id, since those have at most 10
        ' digits. These entries carry 505, the same number as the tax class trigger, so WindowName
        ' 'CURRENCY EXCHANGE' is what tells them apart.
        cmd.Execute("create trigger [dbo].[Trg_CurrencyDetailUserLog]  ON  [dbo].tblCurrencyDetail for Insert,update,Delete" & _
               " as	Declare @CurrencyDetailID int  	Declare @CurrencyID Int	Declare @CurrencyName varchar(50)	Declare @VchDate  Datetime	Declare @Conversion  Float	Declare @Action as char(1)  	Declare @UserID int	Declare @Systemname Varchar(50)	Declare @Lastdate Datetime	Declare @Lasttime Datetime	Declare @Username Varchar(50)           SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                        " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U' 						 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)         " & _
               "	THEN 'I' 															 " & _
               "	               " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)    " & _
               "	THEN 'D'           END) " & _
               "			if @Action = 'U' or @Action = 'I'     " & _
               "			 " & _
               "			begin					 " & _
               "			 Select @CurrencyDetailID = CurrencyDetailID   , @CurrencyID =CurrencyID ,@Conversion=Conversion, @VchDate = VchDate ,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId " & _
               "			 Select @CurrencyName=FormalName  from tblCurrency where CurrencyID = @CurrencyID " & _
               "			end" & _
               "			if @Action = 'D'     " & _
               "			begin			 " & _
               "			 Select @CurrencyDetailID = CurrencyDetailID   , @CurrencyID =CurrencyID ,@Conversion=Conversion, @VchDate = VchDate,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId " & _
               "			   Select @CurrencyName=FormalName  from tblCurrency where CurrencyID = @CurrencyID " & _
               "			  Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@CurrencyName + ' ' + cast(@CurrencyDetailID as Varchar(10))  , @Lastdate ,@LastTime ,'Delete','Deleted Currency details  ' + @CurrencyName    , 505 , 505, 'Currency Details ' + @CurrencyName   + ' ' + convert(Varchar(10), @vchDate, 120) + ' ' +cast( @conversion as Varchar(10))   ,@CurrencyDetailID , @UserID ,@Systemname,'CURRENCY EXCHANGE' ,@Username )  " & _
               "			end" & _
               "			if @Action = 'I'  " & _
               "			begin         " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@CurrencyName + ' ' + cast(@CurrencyDetailID as Varchar(10))   , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Currency details ' + @CurrencyName    ,505,505,'Currency Details ' + @CurrencyName   + ' ' + convert(Varchar(10), @vchDate, 120) + ' ' +cast( @conversion as Varchar(10)),@CurrencyDetailID , @UserID ,@Systemname,'CURRENCY EXCHANGE',@Username)  " & _
               "			end" & _
               "			if @Action = 'U'  " & _
               "			begin         " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@CurrencyName + ' ' + cast(@CurrencyDetailID as Varchar(10))     ,  @Lastdate ,@LastTime ,'Update','Updated Currency details ' + @CurrencyName   ,505,505,'Currency Details ' + @CurrencyName   + ' ' + convert(Varchar(10), @vchDate, 120) + ' ' +cast( @conversion as Varchar(10)) ,@CurrencyDetailID  , @UserID ,@Systemname,'CURRENCY EXCHANGE',@Username)  " & _
               "			end ")

        ' Worked insert: categoryId 2, Category 'Staff' and Remarks 'Monthly' give NewData 'Staff
        ' Monthly', ActionDescription 'Insert New Employee Category Staff Monthly',
        ' UniqueFiledValue 'Staff' and RefId 2. The id column is named categoryId, as in
        ' tblCategories, so RefId values from the two triggers are told apart by VchtypeId 511
        ' against 514. Category and Remarks are read into Varchar(50), so longer values are cut to
        ' 50 characters before they are joined.
        cmd.Execute("Drop trigger [dbo].[Trg_PayCategoriesUserLog] ")
        ' Pay category trigger. NewData and ActionDescription join Category and Remarks with a
        ' space. A NULL Remarks therefore makes both columns NULL even when Category is set.
        ' UniqueFiledValue is Category, RefId is categoryId, and entries use 511 with WindowName
        ' 'EMPLOYEECATEGORY'.
        cmd.Execute("create trigger [dbo].[Trg_PayCategoriesUserLog]  ON  [dbo].tblPayCategories for Insert,update,Delete" & _
               " as	Declare @categoryId int 	Declare @Category varchar(50)	Declare @Remarks varchar(50)	Declare @Action as char(1)  	Declare @UserID int	Declare @Systemname Varchar(50)	Declare @Lastdate Datetime	Declare @Lasttime Datetime	Declare @Username Varchar(50)           SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                        " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U' 						 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)         " & _
               "	THEN 'I' 															 " & _
               "	               " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)    " & _
               "	THEN 'D'           END) " & _
               "			if @Action = 'U' or @Action = 'I'     " & _
               "			 " & _
               "			begin					 " & _
               "			 Select @categoryId = categoryId   , @Category =Category ,@Remarks=Remarks,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId " & _
               "			 end " & _
               "			if @Action = 'D'     " & _
               "			begin			 " & _
               "			 Select  @categoryId = categoryId   , @Category =Category ,@Remarks=Remarks,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId " & _
               "			    Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@Category + ' ' + @Remarks  , @Lastdate ,@LastTime ,'Delete','Deleted Employee Category  ' + @Category  + ' ' +  @Remarks   , 511 , 511,  @Category   ,@categoryId , @UserID ,@Systemname,'EMPLOYEECATEGORY' ,@Username )  " & _
               "			end" & _
               "			if @Action = 'I'  " & _
               "			begin         " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@Category + ' ' + @Remarks   , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Employee Category ' + @Category + ' ' +  @Remarks    ,511,511, @Category   ,@categoryId , @UserID ,@Systemname,'EMPLOYEECATEGORY',@Username)  " & _
               "			end" & _
               "			if @Action = 'U'  " & _
               "			begin         " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@Category + ' ' + @Remarks     ,  @Lastdate ,@LastTime ,'Update','Updated Employee Category ' + @Category + ' ' +  @Remarks   ,511,511, @Category   ,@categoryId  , @UserID ,@Systemname,'EMPLOYEECATEGORY',@Username)  " & _
               "			end ")

        ' Insert and update entries build NewData and ActionDescription the same way as the delete
        ' entry, for example 'Insert New HSNCODE DETAILS 1006 Rice'. A NULL description therefore
        ' turns both of those columns NULL, while UniqueFiledValue, which is the code alone, stays
        ' set. The code is held in Varchar(50) and the description in Varchar(100), so longer
        ' values are cut before they are joined. RefId is HSNID in all three branches.
        cmd.Execute("Drop trigger [dbo].[Trg_HSNCODEUserLog]")
        ' HSN code trigger. UniqueFiledValue is HSNCODE, RefId is HSNID, and 516 goes into both
        ' type columns. On delete, NewData is code + ' ' + description; for example '1006' and
        ' 'Rice' give '1006 Rice'.
        cmd.Execute("create trigger [dbo].[Trg_HSNCODEUserLog]  ON  [dbo].tblhsncode for Insert,update,Delete" & _
               " as	Declare @HSNID int  	Declare @HSNCODE varchar(50)  	Declare @HSNDECR varchar(100)  		Declare @TaxclassID  Int 			Declare @StockOrService varchar(50)  		Declare @HSNCODEUnique varchar(50)  	Declare @Action as char(1)   	Declare @UserID int  	Declare @Systemname Varchar(50)  	Declare @Lastdate Datetime  	Declare @Lasttime Datetime  	Declare @Username Varchar(50)             SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                        " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U'  						 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)         " & _
               "	THEN 'I'  															 " & _
               "	               " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)    " & _
               "	THEN 'D'           END)  " & _
               "			if @Action = 'U' or @Action = 'I'      " & _
               "			begin					 " & _
               " 			 Select @HSNID = HSNID   , @HSNCODE =HSNCODE ,@HSNDECR=HSNDECRIPTION,@TaxclassID=TaxclassID ,@StockOrService=StockOrService ,@HSNCODEUnique=HSNCODEUnique,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED   " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId  " & _
               "			 end  " & _
               "			if @Action = 'D'      " & _
               "			begin			  " & _
               "			 Select @HSNID = HSNID   , @HSNCODE =HSNCODE ,@HSNDECR=HSNDECRIPTION,@TaxclassID=TaxclassID ,@StockOrService=StockOrService ,@HSNCODEUnique=HSNCODEUnique,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted   " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId  " & _
               "			    Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@HSNCODE + ' ' + @HSNDECR  , @Lastdate ,@LastTime ,'Delete','Deleted HSNCODE DETAILS  ' + @HSNCODE  + ' ' +  @HSNDECR   , 516 , 516,  @HSNCODE   ,@HSNId , @UserID ,@Systemname,'HSNCODE' ,@Username )   " & _
               "			end  " & _
               "			if @Action = 'I'   " & _
               "			begin          " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@HSNCODE + ' ' + @HSNDECR   , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New HSNCODE DETAILS ' + @HSNCODE + ' ' +  @HSNDECR    ,516,516, @HSNCODE   ,@HSNId , @UserID ,@Systemname,'HSNCODE',@Username)   " & _
               "			end  " & _
               "			if @Action = 'U'   " & _
               "			begin          " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@HSNCODE + ' ' + @HSNDECR     ,  @Lastdate ,@LastTime ,'Update','Updated HSNCODE DETAILS ' + @HSNCODE + ' ' +  @HSNDECR   ,516,516, @HSNCODE   ,@HSNId  , @UserID ,@Systemname,'HSNCODE',@Username)   " & _
               "			end  ")

        ' Declared FOR Delete, so SQL Server fires it only for DELETE statements on tblledger.
        ' Worked delete: ledger 30 named 'Cash' with alias 'CSH' and GroupName 'CUSTOMER' gives
        ' NewData 'Cash CSH', ActionDescription 'Deleted Ledger Details  Cash CSH', 519 twice,
        ' UniqueFiledValue 'Cash', RefId 30 and WindowName 'CUSTOMER'. With GroupName 'Bank' the
        ' same row would get 504 and 'LEDGER'. A NULL LaliasName makes NewData and
        ' ActionDescription NULL. Whether a lower-case 'customer' matches depends on the column's
        ' collation.
        cmd.Execute("Drop trigger [dbo].[Trg_LedgerUserLog]")
        ' Ledger trigger. The type number and WindowName come from GroupName: 'CUSTOMER' gives 519
        ' and 'CUSTOMER', 'SUPPLIER' gives 520 and 'SUPPLIER', and anything else, NULL included,
        ' gives 504 and 'LEDGER'. The same mapping is written twice: once inside the delete branch
        ' before its insert, and once after that branch for the insert and update branches. A
        ' change to the mapping has to be made in both places. UniqueFiledValue is LNAME and RefId
        ' is LID.
        cmd.Execute("Create trigger [dbo].[Trg_LedgerUserLog]  ON  [dbo].tblledger for Delete" & _
               " as	Declare @LID int	Declare @VchtypeID Int	Declare @Vchtype varchar(50)	Declare @LEDGERNAME varchar(100)	Declare @LaliasName varchar(100)	Declare @GroupName varchar(50)	Declare @Action as char(1)  	Declare @UserID int	Declare @Systemname Varchar(50)	Declare @Lastdate Datetime	Declare @Lasttime Datetime	Declare @Username Varchar(50)          SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                        " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U' 						 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)         " & _
               "	THEN 'I' 															 " & _
               "	               " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)    " & _
               "	THEN 'D'           END) " & _
               "			if @Action = 'U' or @Action = 'I'     " & _
               "			 " & _
               "			begin					 " & _
               "			 Select @LID = LID   , @LEDGERNAME =LNAME ,@LaliasName=LaliasName,@GroupName=GroupName ,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId " & _
               "			 end " & _
               "			if @Action = 'D'     " & _
               "			begin			 " & _
               "			 Select @LID = LID   , @LEDGERNAME =LNAME ,@LaliasName=LaliasName,@GroupName=GroupName ,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId " & _
               "			  if @GroupName = 'CUSTOMER'	" & _
               "			  begin " & _
               "			   Set @VchtypeID = 519 " & _
               "			   Set @Vchtype = 'CUSTOMER' " & _
               "			  end " & _
               "			  else if @GroupName = 'SUPPLIER' " & _
               "			  begin " & _
               "			    Set @VchtypeID = 520 " & _
               "			     Set @Vchtype = 'SUPPLIER' " & _
               "			  end " & _
               "			  else " & _
               "			   begin " & _
               "			    Set @VchtypeID = 504 " & _
               "				 Set @Vchtype = 'LEDGER' " & _
               "			   end " & _
               "			    Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@LEDGERNAME + ' ' + @LaliasName  , @Lastdate ,@LastTime ,'Delete','Deleted Ledger Details  ' + @LEDGERNAME  + ' ' +  @LaliasName   , @VchtypeID , @VchtypeID,  @LEDGERNAME   ,@LID , @UserID ,@Systemname,@Vchtype ,@Username )   " & _
               "			end  " & _
               "			 if @GroupName = 'CUSTOMER'	" & _
               "			  begin " & _
               "			   Set @VchtypeID = 519 " & _
               "			   Set @Vchtype = 'CUSTOMER' " & _
               "			  end " & _
               "			  else if @GroupName = 'SUPPLIER' " & _
               "			  begin " & _
               "			    Set @VchtypeID = 520 " & _
               "			     Set @Vchtype = 'SUPPLIER' " & _
               "			  end " & _
               "			  else " & _
               "			   begin " & _
               "			    Set @VchtypeID = 504 " & _
               "				 Set @Vchtype = 'LEDGER' " & _
               "			   end " & _
               "			if @Action = 'I'  " & _
               "			begin          " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@LEDGERNAME + ' ' + @LaliasName   , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Ledger Details ' + @LEDGERNAME + ' ' +  @LaliasName    ,@VchtypeID,@VchtypeID, @LEDGERNAME   ,@LID , @UserID ,@Systemname,@Vchtype,@Username)   " & _
               "			end  " & _
               "			if @Action = 'U'   " & _
               "			begin          " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@LEDGERNAME + ' ' + @LaliasName     ,  @Lastdate ,@LastTime ,'Update','Updated Ledger Details ' + @LEDGERNAME + ' ' +  @LaliasName   ,@VchtypeID,@VchtypeID, @LEDGERNAME   ,@LID  , @UserID ,@Systemname,@Vchtype,@Username)   " & _
               "			end  ")

        ' Worked delete: VCHTYPEID 21 named 'Sales Return' gives NewData and UniqueFiledValue
        ' 'Sales Return', ActionDescription 'Deleted Vchtype   Sales Return' with three spaces,
        ' 510 twice, RefId 21 and WindowName 'VchType'. The log's VchtypeId column always holds
        ' 510 here, not the id of the voucher type being changed; that id goes to RefId. Vchtype
        ' is read into Varchar(100). The Create string ends with a lone blank piece after the last
        ' end, which adds only whitespace.
        cmd.Execute("Drop trigger [dbo].[Trg_VchtypeUserLog] ")
        ' Voucher type trigger. The Vchtype name fills NewData and UniqueFiledValue, RefId is
        ' VCHTYPEID, and entries use 510 with WindowName 'VchType'.
        cmd.Execute("Create trigger [dbo].[Trg_VchtypeUserLog]  ON  [dbo].tblvchtype for Insert,update,Delete " & _
               " as  " & _
               "	Declare @VCHTYPEID int   	Declare @ParentID int  	Declare @Vchtype varchar(100)  	Declare @Action as char(1)    	Declare @UserID int   	Declare @Systemname Varchar(50)   	Declare @Lastdate Datetime   	Declare @Lasttime Datetime   	Declare @Username Varchar(50)              SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                         " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U'   				 " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)          " & _
               "	THEN 'I'   					" & _
               "	WHEN EXISTS(SELECT * FROM DELETED)     " & _
               "	THEN 'D'           END)  " & _
               "			if @Action = 'U' or @Action = 'I'       " & _
               "			begin					 " & _
               " 	 " & _
               "			 Select @VCHTYPEID = VCHTYPEID   , @Vchtype =Vchtype, @ParentID =ParentID,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED    " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId   " & _
               "			 end   " & _
               "			if @Action = 'D'       " & _
               "			begin			   " & _
               "			 Select @VCHTYPEID = VCHTYPEID   , @Vchtype =Vchtype ,@ParentID =ParentID,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted    " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId   " & _
               "			   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@Vchtype   , @Lastdate ,@LastTime ,'Delete','Deleted Vchtype   ' + @Vchtype    , 510, 510,  @Vchtype   ,@VchtypeID , @UserID ,@Systemname,'VchType' ,@Username )    " & _
               "			end   " & _
               "			if @Action = 'I'    " & _
               "			begin           " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@Vchtype    , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Vchtype   ' + @Vchtype    , 510, 510,  @Vchtype   ,@VchtypeID , @UserID ,@Systemname,'VchType' ,@Username )    " & _
               "			end   " & _
               "			if @Action = 'U'    " & _
               "			begin           " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@Vchtype   ,  @Lastdate ,@LastTime ,'Update','Updated Vchtype   ' + @Vchtype    , 510 , 510,  @Vchtype   ,@VchtypeID , @UserID ,@Systemname,'VchType' ,@Username )    " & _
               "			end  " & _
               " ")

        ' RefId is the settings row's VCHTYPEID. A settings entry and a voucher type entry for the
        ' same voucher type therefore share RefId as well as 510 and 'VchType', and
        ' UniqueFiledValue differs: SettingsName here, the Vchtype name there. ActionDescription
        ' joins SettingsName and SettingsDescription with a space, so 'Rounding' with 'Round to
        ' 0.05' gives 'Updated  Vchtype General Settings   Rounding Round to 0.05'. A NULL
        ' description makes only ActionDescription NULL and leaves NewData, the name alone, set.
        ' The Username lookup matches on the value read from UserID1.
        cmd.Execute("Drop trigger [dbo].[Trg_vchtypeGenSettingsUserLog]")
        ' Voucher type settings trigger. The user id here is read from the column UserID1. Entries
        ' carry the same 510 and WindowName 'VchType' as the voucher type trigger, so only the
        ' ActionDescription text tells the two apart.
        cmd.Execute("Create trigger [dbo].[Trg_vchtypeGenSettingsUserLog]  ON  [dbo].tblvchtypeGenSettings for Insert,update,Delete" & _
               " as  " & _
               "	Declare @VCHTYPEID int   	Declare @ParentID int  	Declare @SettingsName varchar(100)  	Declare @SettingsDescription varchar(100)  	Declare @Action as char(1)    	Declare @UserID int   	Declare @Systemname Varchar(50)   	Declare @Lastdate Datetime   	Declare @Lasttime Datetime   	Declare @Username Varchar(50)           SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                         " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U'   						 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)          " & _
               "	THEN 'I'   															 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)     " & _
               "	THEN 'D'           END)   " & _
               "			if @Action = 'U' or @Action = 'I'       " & _
               "			begin					 " & _
               " 	 " & _
               "			 Select @VCHTYPEID = VCHTYPEID   , @SettingsName =SettingsName, @SettingsDescription =SettingsDescription,@UserID=UserID1  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED    " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId   " & _
               "			  select @ParentID = ParentID from tblVchType  where VCHTYPEID = @VCHTYPEID   " & _
               "			 end   " & _
               "			if @Action = 'D'       " & _
               "			begin			   " & _
               "			 Select  @VCHTYPEID = VCHTYPEID   , @SettingsName =SettingsName, @SettingsDescription =SettingsDescription,@UserID=UserID1   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted    " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId   " & _
               "			   select @ParentID = ParentID from tblVchType  where VCHTYPEID = @VCHTYPEID  " & _
               "			   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@SettingsName   , @Lastdate ,@LastTime ,'Delete','Deleted Vchtype General Settings   ' + @SettingsName + ' ' +   @SettingsDescription , 510 , 510,  @SettingsName   ,@VchtypeID , @UserID ,@Systemname,'VchType' ,@Username )    " & _
               "			end   " & _
               "			if @Action = 'I'    " & _
               "			begin           " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@SettingsName    , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New  Vchtype General Settings   ' + @SettingsName  + ' ' +   @SettingsDescription  , 510 , 510,  @SettingsName   ,@VchtypeID , @UserID ,@Systemname,'VchType' ,@Username )    " & _
               "			end   " & _
               "			if @Action = 'U'    " & _
               "			begin           " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@SettingsName   ,  @Lastdate ,@LastTime ,'Update','Updated  Vchtype General Settings   ' + @SettingsName + ' ' +   @SettingsDescription   , 510 , 510,  @SettingsName   ,@VchtypeID , @UserID ,@Systemname,'VchType' ,@Username )    " & _
               "			end   ")

        ' Worked insert: group 6 named 'Cashiers' gives NewData and UniqueFiledValue 'Cashiers',
        ' ActionDescription 'Insert New  User Group    Cashiers', 513 twice, RefId 6 and
        ' WindowName 'User Group'. The literal carries two spaces after New and four after Group.
        ' The group's own id is read from ID into @ID, and the acting user comes separately from
        ' the row's UserID. Changes to tbluserMaster itself are logged by the user master trigger
        ' under 512, so entries for groups and for users are told apart by those numbers.
        cmd.Execute("Drop trigger [dbo].[Trg_UserGroupUserLog] ")
        ' User group trigger. GroupName fills NewData and UniqueFiledValue, RefId is ID, and
        ' entries use 513 with WindowName 'User Group'.
        cmd.Execute("Create trigger [dbo].[Trg_UserGroupUserLog]  ON  [dbo].tblUserGroupMaster for Insert,update,Delete " & _
               " as  " & _
               "	Declare @ID int   	Declare @GroupName varchar(100)  	Declare @Action as char(1)    	Declare @UserID int   	Declare @Systemname Varchar(50)   	Declare @Lastdate Datetime   	Declare @Lasttime Datetime   	Declare @Username Varchar(50)           SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                         " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U'   						 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)          " & _
               "	THEN 'I'   															 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)     " & _
               "	THEN 'D'           END)   " & _
               "			if @Action = 'U' or @Action = 'I'       " & _
               "			begin					 " & _
               " 	 " & _
               "			 Select @ID = ID   , @GroupName =GroupName,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED    " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId   " & _
               "			  end   " & _
               "			if @Action = 'D'       " & _
               "			begin			   " & _
               "			 Select   @ID = ID   , @GroupName =GroupName,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted    " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId   " & _
               "			   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@GroupName   , @Lastdate ,@LastTime ,'Delete','Deleted User Group   ' + @GroupName , 513 , 513,  @GroupName   ,@ID , @UserID ,@Systemname,'User Group' ,@Username )    " & _
               "			end   " & _
               "			if @Action = 'I'    " & _
               "			begin           " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@GroupName    , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New  User Group    ' + @GroupName   , 513 , 513,  @GroupName   ,@ID , @UserID ,@Systemname,'User Group' ,@Username )    " & _
               "			end   " & _
               "			if @Action = 'U'    " & _
               "			begin           " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@GroupName   ,  @Lastdate ,@LastTime ,'Update','Updated  User Group    ' + @GroupName   , 513 , 513,  @GroupName   ,@ID , @UserID ,@Systemname,'User Group' ,@Username )    " & _
               "			end   ")

        ' Worked update: unit 2 renamed to 'Box' gives NewData 'Box', ActionDescription 'Updated
        ' Unit   Box', 515 twice, UniqueFiledValue 'Box', RefId 2 and WindowName 'Unit'. Because
        ' UniqueFiledValue is the name rather than the id, a renamed unit's earlier and later
        ' entries show different UniqueFiledValue text, while RefId stays constant and links them.
        ' UNITNAME is read into Varchar(100), so longer names are cut to 100 characters.
        cmd.Execute("Drop trigger [dbo].[Trg_unitUserLog] ")
        ' Unit trigger. UNITNAME fills NewData and UniqueFiledValue, RefId is UNITID, and entries
        ' use 515 with WindowName 'Unit'.
        cmd.Execute("Create trigger [dbo].[Trg_unitUserLog]  ON  [dbo].tblunit for Insert,update,Delete " & _
                   " as  " & _
                   "	Declare @UNITID int     	Declare @UNITNAME varchar(100)    	Declare @Action as char(1)      	Declare @UserID int     	Declare @Systemname Varchar(50)     	Declare @Lastdate Datetime     	Declare @Lasttime Datetime     	Declare @Username Varchar(50)              SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
                   "                                                          " & _
                   " AND EXISTS(SELECT * FROM DELETED)     " & _
                   "                              " & _
                   "	THEN 'U'     						 " & _
                   "	                           " & _
                   "	WHEN EXISTS(SELECT * FROM INSERTED)          " & _
                   "	THEN 'I'     															 " & _
                   "	                           " & _
                   "	WHEN EXISTS(SELECT * FROM DELETED)     " & _
                   "	THEN 'D'           END)       " & _
                   "			if @Action = 'U' or @Action = 'I'         " & _
                   "			begin					 " & _
                   " 	  " & _
                   "			 Select @UNITID = UNITID   , @UNITNAME =UNITNAME,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED      " & _
                   "			 select @Username = username from tbluserMaster where userID = @UserId     " & _
                   "			  end     " & _
                   "			if @Action = 'D'         " & _
                   "			begin			   " & _
                   "			 Select   @UNITID = UNITID   , @UNITNAME =UNITNAME,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted      " & _
                   "			  select @Username = username from tbluserMaster where userID = @UserId     " & _
                   "			   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@UNITNAME   , @Lastdate ,@LastTime ,'Delete','Deleted Unit   ' + @UNITNAME , 515 , 515,  @UNITNAME   ,@UNITID , @UserID ,@Systemname,'Unit' ,@Username )      " & _
                   "			end     " & _
                   "			if @Action = 'I'      " & _
                   "			begin             " & _
                   "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@UNITNAME    , @Lastdate ,@LastTime " & _
                   " ,'Insert','Insert New Unit   ' + @UNITNAME   , 515 , 515,  @UNITNAME   ,@UNITID , @UserID ,@Systemname,'Unit' ,@Username )      " & _
                   "			end     " & _
                   "			if @Action = 'U'      " & _
                   "			begin             " & _
                   "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@UNITNAME   ,  @Lastdate ,@LastTime ,'Update','Updated  Unit   ' + @UNITNAME   , 515 , 515,  @UNITNAME   ,@UNITID , @UserID ,@Systemname,'Unit' ,@Username )      " & _
                   "			end  ")

        ' Worked delete: TaxModeID 1 named 'Inclusive' gives NewData 'Inclusive',
        ' ActionDescription 'Deleted Taxmode   Inclusive', 526 twice, UniqueFiledValue
        ' 'Inclusive', RefId 1 and WindowName 'TaxMode'. The tax class trigger on tblTaxclass
        ' writes under 505 and 'Taxclass', so entries from the two tax tables are told apart by
        ' number and window name. TaxMode is read into Varchar(100).
        cmd.Execute("Drop trigger [dbo].[Trg_TaxModeUserLog] ")
        ' Tax mode trigger. TaxMode fills NewData and UniqueFiledValue, RefId is TaxModeID, and
        ' entries use 526 with WindowName 'TaxMode'.
        cmd.Execute("Create trigger [dbo].[Trg_TaxModeUserLog]  ON  [dbo].tblTaxMode for Insert,update,Delete " & _
               " as   	Declare @TaxModeID int   	Declare @TaxMode varchar(100)	Declare @Action as char(1)    	Declare @UserID int   	Declare @Systemname Varchar(50)   	Declare @Lastdate Datetime   	Declare @Lasttime Datetime   	Declare @Username Varchar(50)           SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                         " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U'   						 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)          " & _
               "	THEN 'I'   															 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)     " & _
               "	THEN 'D'           END)   " & _
               "			if @Action = 'U' or @Action = 'I'       " & _
               "			begin					 " & _
               " 		 " & _
               "			 Select @TaxMode = TaxMode   , @TaxModeID =TaxModeID,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED    " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId   " & _
               "			  end   " & _
               "			if @Action = 'D'       " & _
               "			begin			   " & _
               "			 Select  @TaxMode = TaxMode   , @TaxModeID =TaxModeID,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted    " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId   " & _
               "			   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@TaxMode   , @Lastdate ,@LastTime ,'Delete','Deleted Taxmode   ' + @TaxMode , 526 , 526,  @TaxMode   ,@TaxModeID , @UserID ,@Systemname,'TaxMode' ,@Username )    " & _
               "			end   " & _
               "			if @Action = 'I'    " & _
               "			begin           " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@TaxMode    , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Taxmode   ' + @TaxMode   , 526 , 526,  @TaxMode   ,@TaxModeID , @UserID ,@Systemname,'TaxMode' ,@Username )    " & _
               "			end   " & _
               "			if @Action = 'U'    " & _
               "			begin           " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@TaxMode   ,  @Lastdate ,@LastTime ,'Update','Updated  Taxmode   ' + @TaxMode   , 526 , 526,  @TaxMode   ,@TaxModeID , @UserID ,@Systemname,'TaxMode' ,@Username )    " & _
               "			end ")

        ' Worked insert: MnfID 5 named 'Local Mills' gives NewData and UniqueFiledValue 'Local
        ' Mills', ActionDescription 'Insert New Manufacturer   Local Mills', 518 twice, RefId 5
        ' and WindowName 'MANUFACTURER' in capitals. The user name is found by matching the row's
        ' UserID against the userID column of tbluserMaster. It is NULL when no such user row
        ' exists, and the entry is still written.
        cmd.Execute("Drop trigger [dbo].[Trg_ManufacturerUserLog] ")
        ' Manufacturer trigger. MnfName fills NewData and UniqueFiledValue, RefId is MnfID, and
        ' entries use 518 with WindowName 'MANUFACTURER'.
        cmd.Execute("Create trigger [dbo].[Trg_ManufacturerUserLog]  ON  [dbo].tblManufacturer for Insert,update,Delete " & _
               " as   " & _
               "	Declare @MnfID int    	Declare @MnfName varchar(100)   	Declare @Action as char(1)     	Declare @UserID int    	Declare @Systemname Varchar(50)    	Declare @Lastdate Datetime    	Declare @Lasttime Datetime    	Declare @Username Varchar(50)            SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                          " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U'    							 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)          " & _
               "	THEN 'I'    																 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)     " & _
               "	THEN 'D'           END)    " & _
               "			if @Action = 'U' or @Action = 'I'        " & _
               "			begin					 " & _
               " 	 " & _
               "			 Select @MnfID = MnfID   , @MnfName =MnfName,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED     " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId    " & _
               "			  end    " & _
               "			if @Action = 'D'        " & _
               "			begin			    " & _
               "			 Select  @MnfID = MnfID   , @MnfName =MnfName,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted     " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId    " & _
               "			   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@MnfName   , @Lastdate ,@LastTime ,'Delete','Deleted Manufacturer   ' + @MnfName , 518 , 518,  @MnfName   ,@MnfId , @UserID ,@Systemname,'MANUFACTURER' ,@Username )     " & _
               "			end    " & _
               "			if @Action = 'I'     " & _
               "			begin            " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@MnfName    , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Manufacturer   ' + @MnfName   , 518 , 518,  @MnfName   ,@MnfId , @UserID ,@Systemname,'MANUFACTURER' ,@Username )     " & _
               "			end    " & _
               "			if @Action = 'U'     " & _
               "			begin            " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@MnfName   ,  @Lastdate ,@LastTime ,'Update','Updated  Manufacturer   ' + @MnfName   , 518 , 518,  @MnfName   ,@MnfId , @UserID ,@Systemname,'MANUFACTURER' ,@Username )     " & _
               "			end  ")

        ' Worked update: PGID 3 renamed to 'Beverages' gives NewData and UniqueFiledValue
        ' 'Beverages', ActionDescription 'Updated  Product Group   Beverages', 517 twice, RefId 3
        ' and WindowName 'ProductGroup'. As elsewhere, the update entry records only the values
        ' after the change. PGName is read into Varchar(100). The trailing spaces in the Drop
        ' string here and in other Drop strings have no effect on the statement.
        cmd.Execute("Drop trigger [dbo].[Trg_ProductGroupUserLog]  ")
        ' Product group trigger. PGName fills NewData and UniqueFiledValue, RefId is PGID, and
        ' entries use 517 with WindowName 'ProductGroup'.
        cmd.Execute("Create trigger [dbo].[Trg_ProductGroupUserLog]  ON  [dbo].tblProductGroup for Insert,update,Delete " & _
               " as   " & _
               "	Declare @PGID int      	Declare @PGName varchar(100)   	Declare @Action as char(1)       	Declare @UserID int      	Declare @Systemname Varchar(50)      	Declare @Lastdate Datetime      	Declare @Lasttime Datetime      	Declare @Username Varchar(50)              SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                          " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U'      							 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)          " & _
               "	THEN 'I'      																 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)     " & _
               "	THEN 'D'           END)      " & _
               "			if @Action = 'U' or @Action = 'I'          " & _
               "			begin					 " & _
               "	  	 " & _
               "			 Select @PGID = PGID   , @PGName =PGName,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED       " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId      " & _
               "			  end      " & _
               "			if @Action = 'D'          " & _
               "			begin			   " & _
               "	   	 " & _
               "			 Select @PGID = PGID   , @PGName =PGName,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted       " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId      " & _
               "			   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@PGName   , @Lastdate ,@LastTime ,'Delete','Deleted Product Group   ' + @PGName , 517 , 517,  @PGName   ,@PGID , @UserID ,@Systemname,'ProductGroup' ,@Username )       " & _
               "			end      " & _
               "			if @Action = 'I'       " & _
               "			begin              " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@PGName    , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Product Group   ' + @PGName   , 517 , 517,  @PGName   ,@PGID , @UserID ,@Systemname,'ProductGroup' ,@Username )       " & _
               "			end      " & _
               "			if @Action = 'U'       " & _
               "			begin              " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@PGName   ,  @Lastdate ,@LastTime ,'Update','Updated  Product Group   ' + @PGName   , 517 , 517,  @PGName   ,@PGID , @UserID ,@Systemname,'ProductGroup' ,@Username )       " & _
               "			end    ")


        ' The State column is read through the bracketed name [State]. A NULL StateCode turns
        ' NewData, ActionDescription and UniqueFiledValue NULL, since each of them uses it, while
        ' a NULL State name turns only NewData NULL. Worked update: StateID 9 with State 'North'
        ' and StateCode 'N1' gives ActionDescription 'Updated  State   N1', UniqueFiledValue 'N1'
        ' and RefId 9, with 525 in both type columns.
        cmd.Execute("Drop trigger [dbo].[Trg_StatesUserLog] ")
        ' State trigger. NewData is State + ' ' + StateCode, so 'North' with code 'N1' gives
        ' 'North N1'. ActionDescription and UniqueFiledValue use only StateCode. RefId is StateID,
        ' and entries use 525 with WindowName 'State'.
        cmd.Execute("Create trigger [dbo].[Trg_StatesUserLog]  ON  [dbo].tblStates for Insert,update,Delete " & _
               " as   " & _
               "	Declare @StateID int   	Declare @StateCode varchar(100)       	Declare @State varchar(100)     	Declare @Action as char(1)       	Declare @UserID int      	Declare @Systemname Varchar(50)      	Declare @Lastdate Datetime      	Declare @Lasttime Datetime      	Declare @Username Varchar(50)              SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                          " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U'      							 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)          " & _
               "	THEN 'I'      																 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)     " & _
               "	THEN 'D'           END)      " & _
               "			if @Action = 'U' or @Action = 'I'          " & _
               "			begin					 " & _
               "	   	 " & _
               "			 Select @StateID = StateID   , @StateCode =StateCode,@State =[State],@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED       " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId      " & _
               "			  end      " & _
               "			if @Action = 'D'   " & _
               "			begin			   " & _
               "			 Select @StateID = StateID   , @StateCode =StateCode,@State =[State],@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted       " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId      " & _
               "			   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@State + ' ' + @StateCode  , @Lastdate ,@LastTime ,'Delete','Deleted State   ' + @StateCode , 525 , 525,  @StateCode   ,@StateID , @UserID ,@Systemname,'State' ,@Username )       " & _
               "			end      " & _
               "			if @Action = 'I'       " & _
               "			begin              " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@State + ' ' + @StateCode     , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New State   ' + @StateCode   , 525 , 525,  @StateCode   ,@StateID , @UserID ,@Systemname,'State' ,@Username )       " & _
               "			end      " & _
               "			if @Action = 'U'       " & _
               "			begin              " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@State + ' ' + @StateCode    ,  @Lastdate ,@LastTime ,'Update','Updated  State   ' + @StateCode   , 525 , 525,  @StateCode   ,@StateID , @UserID ,@Systemname,'State' ,@Username )       " & _
               "			end    ")


        ' The row's id column is UniqueID, read into @UniqueID and written as RefId. Worked
        ' delete: UniqueID 1 named 'SMS' gives NewData and UniqueFiledValue 'SMS',
        ' ActionDescription 'Deleted Message Master   SMS', 527 twice and WindowName
        ' 'MessagingMaster'. MessagingAppName is read into Varchar(100).
        cmd.Execute("Drop trigger [dbo].[Trg_MessagingUserLog] ")
        ' Messaging trigger. MessagingAppName fills NewData and UniqueFiledValue, RefId is
        ' UniqueID, and entries use 527 with WindowName 'MessagingMaster'.
        cmd.Execute("Create trigger [dbo].[Trg_MessagingUserLog]  ON  [dbo].tblMessagingMaster for Insert,update,Delete " & _
               " as  	Declare @UniqueID int  	Declare @MessagingAppName varchar(100)      	Declare @Action as char(1)      	Declare @UserID int     	Declare @Systemname Varchar(50)     	Declare @Lastdate Datetime     	Declare @Lasttime Datetime     	Declare @Username Varchar(50)             SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)         " & _
               "                                                           " & _
               " AND EXISTS(SELECT * FROM DELETED)     " & _
               "                              " & _
               "	THEN 'U'     							 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM INSERTED)          " & _
               "	THEN 'I'     																 " & _
               "	                           " & _
               "	WHEN EXISTS(SELECT * FROM DELETED)     " & _
               "	THEN 'D'           END)     " & _
               "			if @Action = 'U' or @Action = 'I'         " & _
               "			begin					 " & _
               "	  	 " & _
               "			 Select @MessagingAppName = MessagingAppName   , @UniqueID =UniqueID,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED      " & _
               "			 select @Username = username from tbluserMaster where userID = @UserId     " & _
               "			  end     " & _
               "			if @Action = 'D'         " & _
               "			begin			   " & _
               "	  	 " & _
               "			 Select @MessagingAppName = MessagingAppName   , @UniqueID =UniqueID,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted      " & _
               "			  select @Username = username from tbluserMaster where userID = @UserId     " & _
               "			   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@MessagingAppName  , @Lastdate ,@LastTime ,'Delete','Deleted Message Master   ' + @MessagingAppName , 527 , 527,  @MessagingAppName   ,@UniqueID , @UserID ,@Systemname,'MessagingMaster' ,@Username )      " & _
               "			end     " & _
               "			if @Action = 'I'      " & _
               "			begin             " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@MessagingAppName     , @Lastdate ,@LastTime " & _
               " ,'Insert','Insert New Message Master   ' + @MessagingAppName   , 527 , 527,  @MessagingAppName   ,@UniqueID , @UserID ,@Systemname,'MessagingMaster' ,@Username )      " & _
               "			end     " & _
               "			if @Action = 'U'      " & _
               "			begin             " & _
               "			Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@MessagingAppName    ,  @Lastdate ,@LastTime ,'Update','Updated  Message Master   ' + @MessagingAppName   , 527 , 527,  @MessagingAppName   ,@UniqueID , @UserID ,@Systemname,'MessagingMaster' ,@Username )      " & _
               "			end   ")

        ' This is the last pair, and nothing in the method reports which pairs succeeded. The
        ' offer trigger uses 77 instead of a number in the 5xx range used by the others, and its
        ' WindowName is plural. Worked insert: offer ID 14 named 'Festive 10%' gives NewData
        ' 'Festive 10%', ActionDescription 'Insert New Offer Festive 10%', 14 in both
        ' UniqueFiledValue and RefId, 77 twice and WindowName 'Offers'. OfferName is read into
        ' Varchar(100).
        cmd.Execute("Drop trigger [dbo].[Trg_OfferUserLog]")
        ' Offer trigger. The offer's ID fills both UniqueFiledValue and RefId, and entries use 77
        ' with WindowName 'Offers'.
        cmd.Execute("Create trigger [dbo].[Trg_OfferUserLog]  ON  [dbo].[tblOffer] for Insert,update,Delete " & _
                    " as " & _
                    " Declare @OfferName Varchar(100) " & _
                    " Declare @OfferID Int " & _
                    " DECLARE @Action as char(1) " & _
                    " " & _
                     " Declare @UserID int  " & _
                    "  Declare @Systemname Varchar(50) " & _
                    "  Declare @Lastdate Datetime " & _
                    "  Declare @Lasttime Datetime" & _
                    " Declare @Username Varchar(50) " & _
                    "      " & _
                    " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED) " & _
                    "                                    AND EXISTS(SELECT * FROM DELETED) " & _
                    "  " & _
                    "	THEN 'U' 							 " & _
                    "                           " & _
                    "	WHEN EXISTS(SELECT * FROM INSERTED)         " & _
                    "	THEN 'I' 						" & _
                    "	WHEN EXISTS(SELECT * FROM DELETED)     " & _
                    "	THEN 'D'           END) " & _
                    "		   if @Action = 'U' or @Action = 'I'  " & _
                    "				" & _
                    "		   begin" & _
                    "				   Select @OfferName = OfferName , @OfferID  = ID  ,@UserID =userID , @Systemname = SystemName" & _
                    " , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED  " & _
                    "			    select @Username = username from tbluserMaster where userID = @UserId" & _
                    "			   end" & _
                    "			   if @Action = 'D'   " & _
                    "	  	   begin" & _
                    "				    Select @OfferName = OfferName , @OfferId  = ID, @UserID =userID , @Systemname = SystemName" & _
                    " , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted  " & _
                    "			      select @Username = username from tbluserMaster where userID = @UserId " & _
                    " Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) values (@OfferName , @Lastdate ,@LastTime ,'Delete'," & _
                    " 'Deleted Offer ' + @OfferName , 77 , 77,@OfferID ,@OfferID , @UserID ,@Systemname,'Offers' ,@Username ) " & _
                    "			    end" & _
                    "			   if @Action = 'I'" & _
                    "	  	   begin        " & _
                    "	  	   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@OfferName , @Lastdate ,@LastTime " & _
                    " ,'Insert','Insert New Offer ' + @OfferName ,77,77,@OfferID,@OfferID , @UserID ,@Systemname,'Offers',@Username) " & _
                    "			    end" & _
                    "			    if  @Action = 'U'" & _
                    "	  	   begin        " & _
                    "	  	   Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId , parentVchtypeId,UniqueFiledValue,RefId,UserId , SystemName,WindowName,Username) values (@OfferName ,  @Lastdate ,@LastTime ,'Update','Updated Offer ' + @OfferName,77,77,@OfferID,@OfferID  , @UserID ,@Systemname,'Offers',@Username) " & _
                    "			    end ")


    End Sub


End Class
