' Provides database maintenance and data-derivation routines that mostly run SQL through the
' sqlControl wrapper, plus one routine that opens the search window. GetStockValue calls a stored
' procedure once per cost-centre ID and adds up the results. Transferdatabase copies a database in
' a fixed order: backup, read the backup's file list, restore under the new name, then rename the
' logical files. PopulatingHSNCODETax fills tblHSNCodeDetail from tblHSNCode.
' manageIssueReceiptTracking pairs issue and receipt stock journals by reference number and hands
' each pair to insertupdateIssuereceiptTtracking.
Option Strict Off
Option Explicit On
Imports BarcodeFree
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.AccessControl
Imports System.Drawing

Imports System
Imports System.Drawing.Imaging

Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Imports System.Data.DataSet

Imports Microsoft.Win32


Partial Module mdlMain
    ''' <summary>
    ''' Opens a new connection for each cost-centre ID in the comma-separated list and adds each
    ''' OpeningStock output value to the function result. On an error it shows a warning and returns
    ''' whatever was added up before the failure.
    ''' </summary>
    Function GetStockValue(fromDate As Date, blnisOpening As Boolean, StrCCID As String) As Double
        Try
            Dim value As Double = 0
            Dim bisOpening As Integer = 0
            If blnisOpening = True Then
                bisOpening = 1
            End If
            GetStockValue = 0
            Dim I As Integer
            Dim Con As New sqlControl
            Dim CCIDs() As String
            ' A single ID gets a trailing comma, so "5" splits to {"5",""}; a list "5,7" splits to
            ' {"5","7"}.
            If InStr(1, StrCCID, ",") > 0 Then
                CCIDs = Split(StrCCID, ",")
            Else
                CCIDs = Split((StrCCID & ","), ",")
            End If

            For I = 0 To UBound(CCIDs)
                ' A blank entry ends the loop only after the first slot. For {"5",""} the loop
                ' runs for "5" and stops at index 1. An empty StrCCID still runs the procedure
                ' once with a blank ID.
                If CCIDs(I) = "" And I <> 0 Then Exit For
                Dim ConnectionString As String = My.Settings.ConnectionString

                Using connection As New SqlClient.SqlConnection(ConnectionString)

                    connection.Open()
                    Dim GetStockValueCommand As New SqlClient.SqlCommand("OpeningStock", connection)
                    GetStockValueCommand.CommandType = CommandType.StoredProcedure
                    GetStockValueCommand.Parameters.AddWithValue("@blnisOpening", bisOpening)
                    GetStockValueCommand.Parameters.AddWithValue("@CCIDs", CCIDs(I))
                    ' The date goes to the procedure as text such as 05-Mar-2020, not as a typed
                    ' date parameter.
                    GetStockValueCommand.Parameters.AddWithValue("@VchDate", Format(fromDate, "dd-MMM-yyyy"))
                    ' A timeout of zero lets a slow stock calculation run without an ADO.NET time
                    ' limit.
                    GetStockValueCommand.CommandTimeout = 0
                    Dim objOperandOuputStock As New SqlClient.SqlParameter
                    objOperandOuputStock.ParameterName = "@TotalStockValue"
                    objOperandOuputStock.SqlDbType = SqlDbType.Float
                    objOperandOuputStock.Size = 800
                    objOperandOuputStock.Direction = ParameterDirection.Output

                    GetStockValueCommand.Parameters.Add(objOperandOuputStock)
                    GetStockValueCommand.ExecuteNonQuery()
                    value = GetStockValueCommand.Parameters("@TotalStockValue").Value
                End Using
                GetStockValue += Val(value)

                ' Stops after a blank first ID has been processed, so the {"",""} split runs only
                ' once.
                If CCIDs(I) = "" Then Exit For
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Errors jump to l1, which shows a message box, so a failing step skips every step after it.
    ''' </summary>
    Public Sub Transferdatabase(ByVal cn As sqlControl, ByVal SRCDbName As String, ByVal DestDbName As String, ByVal DestDbpath As String)
        On Error GoTo l1
        Dim str As String = SettingsConnectionString(My.Settings.SQLServerName, "dcsStartup")
        Dim cnSource As New sqlControl(str)
        ' With no destination folder given, a folder under C:\DCSData\Data is used. Backslash
        ' pairs, dots and commas are taken out of the server name first.
        If DestDbpath = "" Then
            Dim sqlname As String = Replace(DCSApp.SqlServerName, "\\", "\")
            sqlname = Replace(sqlname, ".", "")
            sqlname = Replace(sqlname, ",", "")
            If Not DCSApp.blnOptimiseForOnline Then
                If My.Computer.FileSystem.DirectoryExists(frmBackupManager.LocalPath("C:\DCSData\Data\" & sqlname)) = False Then
                    My.Computer.FileSystem.CreateDirectory(frmBackupManager.LocalPath("C:\DCSData\Data\" & sqlname))
                End If
                DestDbpath = "C:\DCSData\Data\" & sqlname
            Else
                DestDbpath = "C:\DCSData\Data\"
            End If
        End If

        Dim rsEMp As New sqlControl
        Dim DestinationdataFile As String = ""
        Dim DestinatonLogFile As String = ""
        Dim SourceDataFile As String = ""
        Dim SourceLogFile As String = ""
        ' Dots and commas are removed from every destination path, including one passed in by the
        ' caller.
        DestDbpath = Replace(DestDbpath, ".", "")
        DestDbpath = Replace(DestDbpath, ",", "")
        ' The folder and name are joined with no separator. For example, "D:\Data\" and "Shop2"
        ' give "D:\Data\Shop2_DAT.mdf".
        DestinationdataFile = DestDbpath + DestDbName + "_DAT" + ".mdf"
        DestinatonLogFile = DestDbpath + DestDbName + "_LOG" + ".ldf"
        rsEMp = Nothing

        cnSource.Open("  SELECT     name, filename From sys.sysdatabases where Name='" & Replace(SRCDbName, "'", "''") & "'")

        If cnSource.eof = False Then
            SourceDataFile = cnSource.fields("FileName")
            SourceDataFile = Microsoft.VisualBasic.Left(SourceDataFile, InStrRev(SourceDataFile, "\"))
        End If
        ' INIT overwrites any earlier backup sets in this .BAK file. This keeps the backup just
        ' taken as file 1, which the restore below reads.
        cn.Execute("BACKUP DATABASE [" & EscapeSqlName(SRCDbName) & "] TO  DISK = N'C:\DCSData\Data\" & EscapeSqlText(SRCDbName) & ".BAK' WITH NOFORMAT, INIT,  NAME = N'" & EscapeSqlText(SRCDbName) & "-Full Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 30")

        rsEMp = Nothing

        ' RESTORE FILELISTONLY returns one row per database file. The first row is taken as the
        ' data file's logical name and the next row as the log's.
        cnSource.Open(" Restore filelistonly FROM         disk = 'C:\DCSData\Data\" & EscapeSqlText(SRCDbName) & ".BAK'")

        If cnSource.eof = False Then
            SourceDataFile = cnSource.fields("LogicalName")
            cnSource.MoveNext()
            SourceLogFile = cnSource.fields("LogicalName")
        End If

        ' MOVE writes the restored files to the new physical names, so they do not clash with the
        ' source database's files. REPLACE overwrites an existing database that has the
        ' destination name.
        cn.Execute(" RESTORE DATABASE [" & EscapeSqlName(DestDbName) & "] FROM  DISK = N'C:\DCSData\Data\" & EscapeSqlText(SRCDbName) & ".BAK' WITH  FILE = 1,  MOVE N'" & EscapeSqlText(SourceDataFile) & "' TO N'" & EscapeSqlText(DestinationdataFile) & "',        MOVE N'" & EscapeSqlText(SourceLogFile) & "' TO N'" & EscapeSqlText(DestinatonLogFile) & "',        NOUNLOAD,  REPLACE,  STATS = 10")
        ' Runs after the restore because the logical names come from the backup. This rename and
        ' the next one set them to DestDbName_DAT and DestDbName_Log, matching the physical files.
        cn.Execute(" ALTER DATABASE [" & EscapeSqlName(DestDbName) & "] MODIFY FILE (NAME=N'" & EscapeSqlText(SourceDataFile) & "', NEWNAME=N'" & EscapeSqlText(DestDbName) + "_DAT')  ")
        cn.Execute(" ALTER DATABASE [" & EscapeSqlName(DestDbName) & "] MODIFY FILE (NAME=N'" & EscapeSqlText(SourceLogFile) & "', NEWNAME=N'" & EscapeSqlText(DestDbName) + "_Log') ")
        Exit Sub
l1:
        MsgBox(Err.Description, MsgBoxStyle.Information, My.Settings.SubCodeName)
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Doubles closing brackets for use inside [ ], for example "a]b" becomes "a]]b". Appending ""
    ''' turns Nothing into an empty string.
    ''' </summary>
    Private Function EscapeSqlName(name As String) As String
        Return Replace(name & "", "]", "]]")
    End Function
    ''' <summary>
    ''' Doubles single quotes for use inside N'...' literals, for example "O'Neil" becomes
    ''' "O''Neil".
    ''' </summary>
    Private Function EscapeSqlText(value As String) As String
        Return Replace(value & "", "'", "''")
    End Function
    ''' <summary>
    ''' Adds one tblHSNCodeDetail row for each HSN code with HSNID of zero or more that has no
    ''' detail rows yet, so codes that already have details are left alone. Any exception is
    ''' swallowed silently.
    ''' </summary>
    Sub PopulatingHSNCODETax()
        Try
            Dim cn As New sqlControl
            Dim str As String = ""

            Dim cn1 As New sqlControl
            ' Drops the foreign key between the detail and tax class tables before any detail rows
            ' are inserted.
            cn1.Open(" ALTER TABLE [dbo].[tblHSNCodeDetail]  drop  CONSTRAINT [FK_tblHSNCodeDetail_tblTaxclass] ")
            cn1.Open("select * from tblhsncode ")
            While Not cn1.eof
                Dim RS2 As New sqlControl
                If cn1.fields("HSNID") >= 0 Then
                    RS2.Open("Select * from tblhsncodeDetail where Hsnid = " & cn1.fields("HSNID"))
                    If RS2.RecordCount = 0 Then
                        Dim TaxClassval As String = GetTableValue("tblTaxClass", "TaxName", " Where TaxClassID = " & Val(cn1.fields("TaxclassId")))
                        ' If the HSN code's TaxclassId has no name in tblTaxClass, the code falls
                        ' back to the highest TaxClassID other than -1. It uses that ID for the
                        ' detail row and also writes it back to tblHSNCODE.
                        If Trim(TaxClassval) = "" Then
                            MsgBox("Taxclass Id is not existing in Taxclass Table, Assigning default taxclass Id  for HSNCode :" & cn1.fields("HSNCODE"), MsgBoxStyle.Information, My.Settings.MainProductName)
                            Dim Defaultclassid As Integer = GetTableValue("tblTaxClass", " Top 1 TaxClassID", " Where TaxClassID <> -1 order by TaxclassID Desc ")
                            TaxClassval = GetTableValue("tblTaxClass", "TaxName", " Where TaxClassID = " & Defaultclassid)
                            ' The new detail row has BlnEffectiveDate 0 and an empty
                            ' EffectiveDate. It copies the four tax class IDs, the slab flag, the
                            ' slab bounds and slabtaxstring from the master row.
                            str = "Insert Into tblHSNCodeDetail (HSNID,TaxClassID,BlnEffectiveDate,EffectiveDate,TaxClassID1,TaxClassID2,TaxClassID3,TaxClassID4,blnSlabSystem,ValueStartSB1,ValueStartSB2,ValueStartSB3,ValueStartSB4,ValueENDSB1,ValueENDSB2,ValueENDSB3,ValueENDSB4,slabtaxstring,TaxClass) values (" & cn1.fields("HSNID") & "," & Val(Defaultclassid) & ",0,''," & Val(cn1.fields("TaxClassID1")) & "," & Val(cn1.fields("TaxClassID2")) & "," & Val(cn1.fields("TaxClassID3")) & "," & Val(cn1.fields("TaxClassID4")) & "," & Val(cn1.fields("blnSlabSystem")) & "," & Val(cn1.fields("ValueStartSB1")) & "," & Val(cn1.fields("ValueStartSB2")) & "," & Val(cn1.fields("ValueStartSB3")) & "," & Val(cn1.fields("ValueStartSB4")) & "," & Val(cn1.fields("ValueENDSB1")) & "," & Val(cn1.fields("ValueENDSB2")) & "," & Val(cn1.fields("ValueENDSB3")) & "," & Val(cn1.fields("ValueENDSB4")) & ",'" & Replace(cn1.fields("slabtaxstring") & "", "'", "''") & "', '" & Replace(TaxClassval & "", "'", "''") & "')"
                            cn.Execute(str)
                            cn.Execute("Update tblHSNCODE set TaxclassId = " & Defaultclassid & " where HSNID =" & cn1.fields("HSNID"))
                        Else
                            str = "Insert Into tblHSNCodeDetail (HSNID,TaxClassID,BlnEffectiveDate,EffectiveDate,TaxClassID1,TaxClassID2,TaxClassID3,TaxClassID4,blnSlabSystem,ValueStartSB1,ValueStartSB2,ValueStartSB3,ValueStartSB4,ValueENDSB1,ValueENDSB2,ValueENDSB3,ValueENDSB4,slabtaxstring,TaxClass) values (" & cn1.fields("HSNID") & "," & Val(cn1.fields("TaxclassID")) & ",0,''," & Val(cn1.fields("TaxClassID1")) & "," & Val(cn1.fields("TaxClassID2")) & "," & Val(cn1.fields("TaxClassID3")) & "," & Val(cn1.fields("TaxClassID4")) & "," & Val(cn1.fields("blnSlabSystem")) & "," & Val(cn1.fields("ValueStartSB1")) & "," & Val(cn1.fields("ValueStartSB2")) & "," & Val(cn1.fields("ValueStartSB3")) & "," & Val(cn1.fields("ValueStartSB4")) & "," & Val(cn1.fields("ValueENDSB1")) & "," & Val(cn1.fields("ValueENDSB2")) & "," & Val(cn1.fields("ValueENDSB3")) & "," & Val(cn1.fields("ValueENDSB4")) & ",'" & Replace(cn1.fields("slabtaxstring") & "", "'", "''") & "', '" & Replace(TaxClassval & "", "'", "''") & "')"
                            cn.Execute(str)
                        End If
                    End If
                End If
                cn1.MoveNext()
            End While
            Exit Sub
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads unprocessed issue journals (voucher parent 5, non-empty RefNo) and looks for receipt
    ''' journals (parent 6) with the same RefNo. Either way, the tracking row for that RefNo is
    ''' written.
    ''' </summary>
    Public Sub manageIssueReceiptTracking()
        On Error GoTo l1
        Dim Sqlstr As String
        Sqlstr = "SELECT   DestCCID, tblStockJournal.QtyTotal, tblStockJournal.RefNo, tblStockJournal.InvNo, tblStockJournal.InvID, tblStockJournal.Processed, tblLedger.LAliasName, tblStockJournal.LedgerID,                      tblStockJournal.InvDate , tblStockJournal.VchtypeID, tblStockJournal.BillTime, tblVchType.VchType, tblCostCentre.CCID, tblVchType.ParentID FROM         tblStockJournal INNER JOIN                       tblVchType ON tblStockJournal.VchTypeID = tblVchType.VchTypeID INNER JOIN                       tblCostCentre ON tblStockJournal.CCID = tblCostCentre.CCID INNER JOIN                       tblLedger ON tblStockJournal.LedgerID = tblLedger.LID WHERE     (tblStockJournal.RefNo <> '')   and parentid =5 and isnull(processed,0) =0 ORDER BY tblStockJournal.RefNo"
        Dim rs As New sqlControl
        Dim Rs1 As New sqlControl
        Dim rs2 As New sqlControl
        rs.Open(Sqlstr)
        While rs.eof = False

            Sqlstr = "SELECT  tblStockJournal.QtyTotal,   tblStockJournal.RefNo, tblStockJournal.InvNo, tblStockJournal.InvID, tblStockJournal.Processed, tblLedger.LAliasName, tblStockJournal.LedgerID,                      tblStockJournal.InvDate , tblStockJournal.VchtypeID, tblStockJournal.BillTime, tblVchType.VchType, tblCostCentre.CCID, tblVchType.ParentID FROM         tblStockJournal INNER JOIN                       tblVchType ON tblStockJournal.VchTypeID = tblVchType.VchTypeID INNER JOIN                       tblCostCentre ON tblStockJournal.CCID = tblCostCentre.CCID INNER JOIN                       tblLedger ON tblStockJournal.LedgerID = tblLedger.LID WHERE     (tblStockJournal.RefNo = '" & Replace(rs.fields("RefNO") & "", "'", "''") & "')   and parentid =6  ORDER BY tblStockJournal.RefNo"
            Rs1.Open(Sqlstr)
            ' Only a matched issue is marked processed. An unmatched issue is read again on the
            ' next run, so its tracking row is updated once a receipt appears.
            If Rs1.eof = False Then
                rs2.Execute("update tblStockJournal set  processed=1 where InvID=" & rs.fields("InvID") & "" & "")
                ' If several receipts share the RefNo, only the first row returned is used for the
                ' receipt side.
                insertupdateIssuereceiptTtracking(rs.fields("RefNO"), Val(rs("QtyTotal")), Val(Rs1("QtyTotal")), Val(rs.fields("VchtypeID")), Val(Rs1.fields("VchtypeID")), Val(rs.fields("LedgerID")), Val(Rs1.fields("LedgerID")), Val(rs.fields("InvID")), Val(Rs1.fields("InvID")), rs.fields("InvDate"), Rs1.fields("InvDate"), rs.fields("BillTime"), Rs1.fields("BillTime"), Val(rs.fields("CCID")), Val(rs.fields("DestCCID")))

            Else
                ' With no receipt yet, the receipt quantity, voucher type, ledger and invoice are
                ' zero, and the receipt date and time are set to the current time.
                insertupdateIssuereceiptTtracking(rs.fields("RefNO"), Val(rs.fields("QtyTotal")), 0, Val(rs.fields("VchtypeID")), 0, Val(rs.fields("LedgerID")), 0, Val(rs.fields("InvID")), 0, rs.fields("InvDate"), Now, rs.fields("BillTime"), Now(), Val(rs.fields("CCID")), Val(rs.fields("DestCCID")))
            End If
            rs.MoveNext()
        End While


        Exit Sub
l1:
        MsgBox(Err.Description)
    End Sub
    ''' <summary>
    ''' Works as an upsert keyed on TrackingNo: it tries an UPDATE first and inserts only when rs2
    ''' reports zero records afterward. Dates are put into the SQL as strings in the current
    ''' culture's format.
    ''' </summary>
    Private Sub insertupdateIssuereceiptTtracking(TrackingNo As String, IssueNetQty As Double, ReceiptNetQty As Double, IssueVchTYpeID As Integer, ReceiptVchtypeID As Integer, IssueLedgerID As Integer, ReceiptLedgerID As Integer, IssueInvID As Integer, ReceiptInvID As Integer, IssueDate As Date, ReceiptDate As Date, IssueTime As Date, ReceiptTime As Date, CCID As Long, DestCCID As Long)
        On Error GoTo l1
        Dim rs2 As New sqlControl
        Dim IssueBilltime As Date = IssueTime
        rs2.Execute(" UPDATE [tblIssuereceiptTracking]   SET IssueVchTYpeID = " & IssueVchTYpeID & ",ReceiptVchtypeID =" & ReceiptVchtypeID & ",IssueLedgerID = " & IssueLedgerID & ",ReceiptLedgerID =" & ReceiptLedgerID & ",IssueInvID =" & IssueInvID & ",ReceiptInvID =" & ReceiptInvID & ",IssueDate ='" & IssueDate & "',ReceiptDate ='" & ReceiptDate & "',IssueTime ='" & IssueBilltime & "',ReceiptTime ='" & ReceiptTime & "',IssueNetQty =" & IssueNetQty & ",ReceiptNetQty =" & ReceiptNetQty & ",SourceCCID=" & CCID & ",DestCCID=" & DestCCID & " WHERE TrackingNo ='" & Replace(TrackingNo & "", "'", "''") & "'")
        ' The INSERT writes the same values as the UPDATE above, plus TrackingNo itself.
        If rs2.RecordCount = 0 Then
            rs2.Execute(" " & "  INSERT INTO [tblIssuereceiptTracking]" & "           ([IssueVchTYpeID]" & "           ,[ReceiptVchtypeID]" & "           ,[IssueLedgerID]" & "           ,[ReceiptLedgerID]" & "           ,[IssueInvID]" & "           ,[ReceiptInvID]" & "           ,[IssueDate]" & "           ,[ReceiptDate]" & "           ,[IssueTime]" & "           ,[ReceiptTime]" & "           ,[TrackingNo]" & "           ,[IssueNetQty]" & "           ,[ReceiptNetQty],SourceCCID,DestCCID)" & "     Values (" & IssueVchTYpeID & "," & ReceiptVchtypeID & "," & IssueLedgerID & "," & ReceiptLedgerID & "," & IssueInvID & "," & ReceiptInvID & ",'" & IssueDate & "','" & ReceiptDate & "','" & IssueBilltime & "','" & ReceiptTime & "','" & Replace(TrackingNo & "", "'", "''") & "'," & IssueNetQty & "," & ReceiptNetQty & "," & CCID & "," & DestCCID & ")" & "")
        End If
        Exit Sub
' Any failure shows the error text, and the sub ends without retrying.
l1:
        MsgBox(Err.Description)
        Exit Sub
        Resume
    End Sub
    ''*****the following sub rotuine shows search window
    Public Sub ShowSearch(frm As Form, QueryToSearch As String, vchtype As String, Optional vchtypeID As Long = 0, Optional DefaultSearch As String = "", Optional FilterToAppendInquery As String = "", Optional FromDate As Date = #12:00:00 AM#, Optional ToDate As Date = #12:00:00 AM#)
        Try


            ' Opens the single frmSearchFast instance as an MDI child on roughly the right half of
            ' the main window. The Left is half the parent's width minus 30, the width is half the
            ' parent's, and the height is the parent's minus 110. Exceptions are swallowed.
            With frmSearchFast
                .MdiParent = frmMDIParent
                ' SetFormType runs before Show, so the form knows its caller, query, voucher type,
                ' filter and date range before it is displayed.
                .SetFormType(frm, QueryToSearch, vchtype, vchtypeID, FilterToAppendInquery, FromDate, ToDate) ''SEt the patener form
                .Top = 0
                .Left = frmMDIParent.Width * 0.5 - 30
                .Width = frmMDIParent.Width / 2
                .Height = frmMDIParent.Height - 110
                .Show()
                .Focus()
                ' Under Mono an open MDI child comes to the front only when activated, not by taking the focus.
                .Activate()
                ' The search box is filled with "InvNo" and then focused so typing starts there.
                .txtSearch.Text = "InvNo"
                .txtSearch.Focus()
            End With
        Catch ex As Exception

        End Try
    End Sub 'ShowSearch()
End Module
