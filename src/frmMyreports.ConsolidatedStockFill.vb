' Fills a per-machine stock summary table for a date range and returns that table's name. The
' function asks ConsolidatedStockSubViews for a view name for each section and runs a grouped
' query with the sqlControl helper. For each result row it runs an Update keyed on ItemID and
' falls back to an Insert when no row changed. Each section writes its own quantity and value
' columns plus the shared item columns, so the sections run in turn against the same table and
' build up one row per item. A progress form is reset and advanced for each section, and supplier
' IDs are filled in at the end.
Imports ZensaNo.SqlDBHelper
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
Imports PdfSharp
Imports PdfSharp.Fonts
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Linq
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Windows.Forms.DataVisualization.Charting
Imports ThoughtWorks.QRCode.Codec
Partial Public Class frmMyreports
    Inherits Form

    ''' <summary>
    ''' The caller gets the name of the filled table, or Nothing if any step throws, because the
    ''' Catch block shows the message and the Function then ends without a Return. Nothing in this
    ''' function creates or empties the table; rows are only updated or inserted.
    ''' </summary>
    Function FillValueForConsolidatedStock(DtpfromDate As Date, DtptoDate As Date, CCIDstring As String) As String
        Try
            ' ssql runs the Update and Insert statements; its RecordCount after an Update decides
            ' whether an Insert follows.
            Dim ssql As New sqlControl
            Dim strSql As String = ""
            ' The table name uses the machine name with "-" and "*" removed: its first three
            ' characters, then three characters starting at Max(1, length - 3). For "SHOP-PC-01",
            ' the cleaned name "SHOPPC01" has length 8, so the parts are "SHO" and the characters
            ' from position 5, "PC0", giving VWStockReportConsolidated_SHO_PC0. The Max guard
            ' keeps the start at 1 for short names, so "PC1" gives PC1_PC1.
            Dim strTableName = "VWStockReportConsolidated_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)

            ' dtitems holds the grouped query result that each section walks row by row with eof
            ' and MoveNext.
            Dim dtitems As New sqlControl
            Dim strSTR As String = ""

            ' The progress bar is reset before each section, and its status text names the section
            ' being loaded.
            frmProgress.Show()
            frmProgress.prg.Value = 0
            ' The first call uses the full from–to range with the "BALANCE" kind; the returned
            ' name is put into the FROM clause of strSTR just below.
            Dim strViewName As String = CStr(ConsolidatedStockSubViews("BALANCE", DtpfromDate, DtptoDate, CCIDstring, 0))
            ' Summing TotalQty and Value over the grouped columns gives one row per distinct
            ' combination of OpenType, CategoryID, MNFID, PGID, ProductType, ItemID, ItemCode,
            ' ItemName, Category and MnfName. One ItemID can therefore appear in more than one
            ' row.
            strSTR = "SELECT        OpenType, CategoryID, MNFID, PGID, ProductType, ItemID, ItemCode, ItemName, SUM(TotalQty) AS totalqty, SUM(vALUE) AS vALUE, Category, MnfName
FROM            dbo." & strViewName & "
GROUP BY OpenType, CategoryID, MNFID, PGID, ProductType, ItemID, ItemCode, ItemName, Category, MnfName"
            dtitems.Open(strSTR)
            ' Maximum is set to the row count plus 100, so counting up one per row never passes
            ' it. With zero rows the Maximum from the previous section is kept.
            If dtitems.RecordCount > 0 Then
                frmProgress.prg.Maximum = dtitems.RecordCount + 100
            End If
            frmProgress.lblStatus.Text = "Loading balanceStock "
            frmProgress.prg.Value = 0
            ' Each row is upserted: the Update writes the row's figures onto any existing row with
            ' the same ItemID, and only when nothing matched is a new row inserted.
            Do While Not dtitems.eof


                ' Text fields have single quotes doubled so they stay valid SQL string literals.
                ' Numbers go through Val and are formatted with InvariantCulture so the decimal
                ' separator is always "." whatever the machine's locale. Val also turns a
                ' non-numeric MnfID into 0. The Update overwrites the descriptive columns and this
                ' section's two columns, and leaves every other section's columns as they are.
                ssql.Execute("Update " & strTableName & " set ItemName='" & dtitems("ItemName").Replace("'", "''") & "',ItemCode='" & dtitems("ItemCode").Replace("'", "''") & "',ItemID =" & dtitems("ItemID") & ", CategoryID=" & dtitems("CategoryID") & ",MnfID=" & Val(dtitems("MnfID")) & ", Manufacturer='" & Replace(dtitems("mnfName"), "'", "''") & "',Category='" & dtitems("Category").Replace("'", "''") & "',BalanceQty=" & Val(dtitems("totalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",BalanceValue=" & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " where ItemID=" & dtitems("ItemID"))

                ' A RecordCount of zero after the Update is taken to mean no row exists yet for
                ' this ItemID. A repeated ItemID therefore updates the row made by its first
                ' occurrence, and the later figures replace the earlier ones.
                If ssql.RecordCount = 0 Then
                    ' The Insert sets only the descriptive columns and this section's two columns,
                    ' and leaves the other sections' columns to whatever the table gives them by
                    ' default.
                    ssql.Execute("Insert into " & strTableName & "  (ItemID,ItemName,ItemCode,CategoryID,Category,MnfID,Manufacturer,BalanceQty,balanceValue) values(" & dtitems("ItemID") & ",'" & dtitems("ItemName").Replace("'", "''") & "','" & dtitems("ItemCode").Replace("'", "''") & "'," & dtitems("CategoryID") & ",'" & dtitems("category").Replace("'", "''") & "'," & Val(dtitems("mnfID")) & " ,'" & Replace(dtitems("mnfName"), "'", "''") & "'," & Val(dtitems("TotalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")

                End If
                ' This section sets the bar's Value directly, while the later sections go through
                ' frmProgress.changeprgValue.
                frmProgress.prg.Value = Val(frmProgress.prg.Value) + 1
                dtitems.MoveNext()
            Loop

            frmProgress.Show()
            frmProgress.prg.Value = 0


            ' The dates passed here are both the day before the from-date. The statement then
            ' reopens strSTR, which is unchanged since the first section, and this pass writes
            ' into OpeningQty and OpeningValue.
            strViewName = CStr(ConsolidatedStockSubViews("BALANCE", DtpfromDate.AddDays(-1), DtpfromDate.AddDays(-1), CCIDstring, 0))
            dtitems.Open(strSTR)
            If dtitems.RecordCount > 0 Then
                frmProgress.prg.Maximum = dtitems.RecordCount + 100
            End If
            frmProgress.lblStatus.Text = "Loading Opening Stock "
            frmProgress.prg.Value = 0
            Do While Not dtitems.eof

                ' The statement has the same shape as the balance pass, but totalQty and Value
                ' land in OpeningQty and OpeningValue.
                ssql.Execute("Update " & strTableName & " set ItemName='" & dtitems("ItemName").Replace("'", "''") & "',ItemCode='" & dtitems("ItemCode").Replace("'", "''") & "',ItemID =" & dtitems("ItemID") & ", CategoryID=" & dtitems("CategoryID") & ",MnfID=" & Val(dtitems("MnfID")) & ", Manufacturer='" & Replace(dtitems("mnfName"), "'", "''") & "',Category='" & dtitems("Category").Replace("'", "''") & "',OpeningQty=" & Val(dtitems("totalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",OpeningValue=" & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " where ItemID=" & dtitems("ItemID"))

                If ssql.RecordCount = 0 Then
                    ssql.Execute("Insert into " & strTableName & "  (ItemID,ItemName,ItemCode,CategoryID,Category,MnfID,Manufacturer,OpeningQty,OpeningValue) values(" & dtitems("ItemID") & ",'" & dtitems("ItemName").Replace("'", "''") & "','" & dtitems("ItemCode").Replace("'", "''") & "'," & dtitems("CategoryID") & ",'" & dtitems("category").Replace("'", "''") & "'," & Val(dtitems("mnfID")) & " ,'" & Replace(dtitems("mnfName"), "'", "''") & "'," & Val(dtitems("TotalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                End If


                frmProgress.changeprgValue(Val(frmProgress.prg.Value) + 1)
                dtitems.MoveNext()
            Loop

            frmProgress.Show()
            frmProgress.prg.Value = 0

            ' This call uses the "VCHTYPE" kind with the integer argument 2. The pass labelled
            ' Purchase then reopens strSTR and fills PurchaseQty and PurchaseValue.
            strViewName = CStr(ConsolidatedStockSubViews("VCHTYPE", DtpfromDate, DtptoDate, CCIDstring, 2))
            dtitems.Open(strSTR)
            If dtitems.RecordCount > 0 Then
                frmProgress.prg.Maximum = dtitems.RecordCount + 100
            End If
            frmProgress.lblStatus.Text = "Loading Purchase "
            frmProgress.prg.Value = 0
            Do While Not dtitems.eof


                ssql.Execute("Update " & strTableName & " set ItemName='" & dtitems("ItemName").Replace("'", "''") & "',ItemCode='" & dtitems("ItemCode").Replace("'", "''") & "',ItemID =" & dtitems("ItemID") & ", CategoryID=" & dtitems("CategoryID") & ",MnfID=" & Val(dtitems("MnfID")) & ", Manufacturer='" & Replace(dtitems("mnfName"), "'", "''") & "',Category='" & dtitems("Category").Replace("'", "''") & "',PurchaseQty=" & Val(dtitems("totalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",PurchaseValue=" & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " where ItemID=" & dtitems("ItemID"))

                If ssql.RecordCount = 0 Then
                    ssql.Execute("Insert into " & strTableName & "  (ItemID,ItemName,ItemCode,CategoryID,Category,MnfID,Manufacturer,PurchaseQty,PurchaseValue) values(" & dtitems("ItemID") & ",'" & dtitems("ItemName").Replace("'", "''") & "','" & dtitems("ItemCode").Replace("'", "''") & "'," & dtitems("CategoryID") & ",'" & dtitems("category").Replace("'", "''") & "'," & Val(dtitems("mnfID")) & " ,'" & Replace(dtitems("mnfName"), "'", "''") & "'," & Val(dtitems("TotalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                End If


                frmProgress.changeprgValue(Val(frmProgress.prg.Value) + 1)
                dtitems.MoveNext()
            Loop

            frmProgress.Show()
            frmProgress.prg.Value = 0

            ' This call uses the "VCHTYPEQTYOUT" kind with the integer argument 4. The Purchase
            ' Return pass fills PRetQty and PretValue; SQL Server column names are not case
            ' sensitive by default, so the mixed casing between the Update and the Insert refers
            ' to the same columns.
            strViewName = CStr(ConsolidatedStockSubViews("VCHTYPEQTYOUT", DtpfromDate, DtptoDate, CCIDstring, 4))
            dtitems.Open(strSTR)
            If dtitems.RecordCount > 0 Then
                frmProgress.prg.Maximum = dtitems.RecordCount + 100
            End If
            frmProgress.lblStatus.Text = "Loading Purchase Return "
            frmProgress.prg.Value = 0
            Do While Not dtitems.eof


                ssql.Execute("Update " & strTableName & " set ItemName='" & dtitems("ItemName").Replace("'", "''") & "',ItemCode='" & dtitems("ItemCode").Replace("'", "''") & "',ItemID =" & dtitems("ItemID") & ", CategoryID=" & dtitems("CategoryID") & ",MnfID=" & Val(dtitems("MnfID")) & ", Manufacturer='" & Replace(dtitems("mnfName"), "'", "''") & "',Category='" & dtitems("Category").Replace("'", "''") & "',PRetQty=" & Val(dtitems("totalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",PretValue=" & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " where ItemID=" & dtitems("ItemID"))

                If ssql.RecordCount = 0 Then
                    ssql.Execute("Insert into " & strTableName & "  (ItemID,ItemName,ItemCode,CategoryID,Category,MnfID,Manufacturer,PretQty,PRetValue) values(" & dtitems("ItemID") & ",'" & dtitems("ItemName").Replace("'", "''") & "','" & dtitems("ItemCode").Replace("'", "''") & "'," & dtitems("CategoryID") & ",'" & dtitems("category").Replace("'", "''") & "'," & Val(dtitems("mnfID")) & " ,'" & Replace(dtitems("mnfName"), "'", "''") & "'," & Val(dtitems("TotalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                End If


                frmProgress.changeprgValue(Val(frmProgress.prg.Value) + 1)
                dtitems.MoveNext()
            Loop

            frmProgress.Show()
            frmProgress.prg.Value = 0


            ' This call uses the "VCHTYPEQTYOUT" kind with the integer argument 1. The Sales pass
            ' fills SalesQty and SalesValue by the same upsert.
            strViewName = CStr(ConsolidatedStockSubViews("VCHTYPEQTYOUT", DtpfromDate, DtptoDate, CCIDstring, 1))
            dtitems.Open(strSTR)
            If dtitems.RecordCount > 0 Then
                frmProgress.prg.Maximum = dtitems.RecordCount + 100
            End If
            frmProgress.lblStatus.Text = "Loading Sales "
            frmProgress.prg.Value = 0
            Do While Not dtitems.eof
                ssql.Execute("Update " & strTableName & " set ItemName='" & dtitems("ItemName").Replace("'", "''") & "',ItemCode='" & dtitems("ItemCode").Replace("'", "''") & "',ItemID =" & dtitems("ItemID") & ", CategoryID=" & dtitems("CategoryID") & ",MnfID=" & Val(dtitems("MnfID")) & ", Manufacturer='" & Replace(dtitems("mnfName"), "'", "''") & "',Category='" & dtitems("Category").Replace("'", "''") & "',SalesQty=" & Val(dtitems("totalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",SalesValue=" & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " where ItemID=" & dtitems("ItemID"))

                If ssql.RecordCount = 0 Then
                    ssql.Execute("Insert into " & strTableName & "  (ItemID,ItemName,ItemCode,CategoryID,Category,MnfID,Manufacturer,SalesQty,SalesValue) values(" & dtitems("ItemID") & ",'" & dtitems("ItemName").Replace("'", "''") & "','" & dtitems("ItemCode").Replace("'", "''") & "'," & dtitems("CategoryID") & ",'" & dtitems("category").Replace("'", "''") & "'," & Val(dtitems("mnfID")) & " ,'" & Replace(dtitems("mnfName"), "'", "''") & "'," & Val(dtitems("TotalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                End If


                frmProgress.changeprgValue(Val(frmProgress.prg.Value) + 1)
                dtitems.MoveNext()
            Loop

            frmProgress.Show()
            frmProgress.prg.Value = 0

            ' This call uses the "VCHTYPE" kind with the integer argument 3. The Sales Return pass
            ' fills SRetQty and SretValue.
            strViewName = CStr(ConsolidatedStockSubViews("VCHTYPE", DtpfromDate, DtptoDate, CCIDstring, 3))
            dtitems.Open(strSTR)
            If dtitems.RecordCount > 0 Then
                frmProgress.prg.Maximum = dtitems.RecordCount + 100
            End If
            frmProgress.lblStatus.Text = "Loading Sales Return "
            frmProgress.prg.Value = 0
            Do While Not dtitems.eof
                ssql.Execute("Update " & strTableName & " set ItemName='" & dtitems("ItemName").Replace("'", "''") & "',ItemCode='" & dtitems("ItemCode").Replace("'", "''") & "',ItemID =" & dtitems("ItemID") & ", CategoryID=" & dtitems("CategoryID") & ",MnfID=" & Val(dtitems("MnfID")) & ", Manufacturer='" & Replace(dtitems("mnfName"), "'", "''") & "',Category='" & dtitems("Category").Replace("'", "''") & "',SRetQty=" & Val(dtitems("totalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",SretValue=" & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " where ItemID=" & dtitems("ItemID"))

                If ssql.RecordCount = 0 Then
                    ssql.Execute("Insert into " & strTableName & "  (ItemID,ItemName,ItemCode,CategoryID,Category,MnfID,Manufacturer,SretQty,SRetValue) values(" & dtitems("ItemID") & ",'" & dtitems("ItemName").Replace("'", "''") & "','" & dtitems("ItemCode").Replace("'", "''") & "'," & dtitems("CategoryID") & ",'" & dtitems("category").Replace("'", "''") & "'," & Val(dtitems("mnfID")) & " ,'" & Replace(dtitems("mnfName"), "'", "''") & "'," & Val(dtitems("TotalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                End If


                frmProgress.changeprgValue(Val(frmProgress.prg.Value) + 1)
                dtitems.MoveNext()
            Loop

            frmProgress.Show()
            frmProgress.prg.Value = 0

            ' This call uses the "VCHTYPEQTYOUT" kind with the integer argument 5. The Delivery
            ' pass fills DeliNoteQty and DeliNoteVal.
            strViewName = CStr(ConsolidatedStockSubViews("VCHTYPEQTYOUT", DtpfromDate, DtptoDate, CCIDstring, 5))
            dtitems.Open(strSTR)
            If dtitems.RecordCount > 0 Then
                frmProgress.prg.Maximum = dtitems.RecordCount + 100
            End If
            frmProgress.lblStatus.Text = "Loading Delivery "
            frmProgress.prg.Value = 0
            Do While Not dtitems.eof
                ssql.Execute("Update " & strTableName & " set ItemName='" & dtitems("ItemName").Replace("'", "''") & "',ItemCode='" & dtitems("ItemCode").Replace("'", "''") & "',ItemID =" & dtitems("ItemID") & ", CategoryID=" & dtitems("CategoryID") & ",MnfID=" & Val(dtitems("MnfID")) & ", Manufacturer='" & Replace(dtitems("mnfName"), "'", "''") & "',Category='" & dtitems("Category").Replace("'", "''") & "',DeliNoteQty=" & Val(dtitems("totalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DeliNoteVal=" & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " where ItemID=" & dtitems("ItemID"))

                If ssql.RecordCount = 0 Then
                    ssql.Execute("Insert into " & strTableName & "  (ItemID,ItemName,ItemCode,CategoryID,Category,MnfID,Manufacturer,DeliNoteQty,DeliNoteVal) values(" & dtitems("ItemID") & ",'" & dtitems("ItemName").Replace("'", "''") & "','" & dtitems("ItemCode").Replace("'", "''") & "'," & dtitems("CategoryID") & ",'" & dtitems("category").Replace("'", "''") & "'," & Val(dtitems("mnfID")) & " ,'" & Replace(dtitems("mnfName"), "'", "''") & "'," & Val(dtitems("TotalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                End If


                frmProgress.changeprgValue(Val(frmProgress.prg.Value) + 1)
                dtitems.MoveNext()
            Loop

            frmProgress.Show()
            frmProgress.prg.Value = 0

            ' This call uses the "VCHTYPE" kind with the integer argument 6. The Receipt Note pass
            ' fills RecNoteQty and RecNoteVal.
            strViewName = CStr(ConsolidatedStockSubViews("VCHTYPE", DtpfromDate, DtptoDate, CCIDstring, 6))
            dtitems.Open(strSTR)
            If dtitems.RecordCount > 0 Then
                frmProgress.prg.Maximum = dtitems.RecordCount + 100
            End If
            frmProgress.lblStatus.Text = "Loading Receipt Note "
            frmProgress.prg.Value = 0
            Do While Not dtitems.eof

                ssql.Execute("Update " & strTableName & " set ItemName='" & dtitems("ItemName").Replace("'", "''") & "',ItemCode='" & dtitems("ItemCode").Replace("'", "''") & "',ItemID =" & dtitems("ItemID") & ", CategoryID=" & dtitems("CategoryID") & ",MnfID=" & Val(dtitems("MnfID")) & ", Manufacturer='" & Replace(dtitems("mnfName"), "'", "''") & "',Category='" & dtitems("Category").Replace("'", "''") & "',RecNoteQty=" & Val(dtitems("totalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",RecNoteVal=" & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " where ItemID=" & dtitems("ItemID"))

                If ssql.RecordCount = 0 Then
                    ssql.Execute("Insert into " & strTableName & "  (ItemID,ItemName,ItemCode,CategoryID,Category,MnfID,Manufacturer,RecNoteQty,RecNoteVal) values(" & dtitems("ItemID") & ",'" & dtitems("ItemName").Replace("'", "''") & "','" & dtitems("ItemCode").Replace("'", "''") & "'," & dtitems("CategoryID") & ",'" & dtitems("category").Replace("'", "''") & "'," & Val(dtitems("mnfID")) & " ,'" & Replace(dtitems("mnfName"), "'", "''") & "'," & Val(dtitems("TotalQty")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Val(dtitems("Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                End If


                frmProgress.changeprgValue(Val(frmProgress.prg.Value) + 1)
                dtitems.MoveNext()
            Loop

            frmProgress.Show()
            frmProgress.prg.Value = 0
            ' This last section uses the "OTHERINOUT" kind. It is the only one that rebuilds
            ' strSTR, because its rows carry separate in and out quantities and a rate instead of
            ' a single quantity and value.
            strViewName = CStr(ConsolidatedStockSubViews("OTHERINOUT", DtpfromDate, DtptoDate, CCIDstring, 0))
            ' The query sums the in and out quantities for each group and averages BaseWrate, so
            ' one rate prices both directions for that group.
            strSTR = "SELECT        OpenType, CategoryID, MNFID, PGID, ProductType, ItemID, ItemCode, ItemName, SUM(TotalQtyIn) AS totalqtyin, SUM(TotalQtyOut) AS totalqtyOut, avg(BaseWrate) AS BaseWrate, Category, MnfName
FROM            dbo." & strViewName & "
GROUP BY OpenType, CategoryID, MNFID, PGID, ProductType, ItemID, ItemCode, ItemName, Category, MnfName"

            dtitems.Open(strSTR)
            If dtitems.RecordCount > 0 Then
                frmProgress.prg.Maximum = dtitems.RecordCount + 100
            End If
            frmProgress.lblStatus.Text = "Loading Receipt Note "
            frmProgress.prg.Value = 0
            Do While Not dtitems.eof

                ' The values are computed as quantity times the averaged rate. For example, 10 in,
                ' 4 out and an average BaseWrate of 2.5 give OtherINVal 25 and OtherOutVal 10. The
                ' column names are bracketed, and the Update leaves every other section's columns
                ' as they are.
                ssql.Execute("Update " & strTableName & " set ItemName='" & dtitems("ItemName").Replace("'", "''") & "',ItemCode='" & dtitems("ItemCode").Replace("'", "''") & "',ItemID =" & dtitems("ItemID") & ", CategoryID=" & dtitems("CategoryID") & ",MnfID=" & Val(dtitems("MnfID")) & ", Manufacturer='" & Replace(dtitems("mnfName"), "'", "''") & "',Category='" & dtitems("Category").Replace("'", "''") & "',[OtherQtyIN]=" & Val(dtitems("totalQtyin")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",[OtherINVal]=" & (Val(dtitems("totalQtyIn")) * Val(dtitems("BaseWrate"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",[OtherQtyOut]=" & Val(dtitems("totalQtyOut")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",[OtherOutVal]=" & (Val(dtitems("totalQtyOut")) * Val(dtitems("BaseWrate"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & " where ItemID=" & dtitems("ItemID"))

                If ssql.RecordCount = 0 Then
                    ' When the Update touched no row, the Insert writes all four other-movement
                    ' columns at once, with values computed the same way as in the Update.
                    ssql.Execute("Insert into " & strTableName & "  (ItemID,ItemName,ItemCode,CategoryID,Category,MnfID,Manufacturer,[OtherQtyIN],[OtherINVal],[OtherQtyOut],[OtherOUTVal]) values(" & dtitems("ItemID") & ",'" & dtitems("ItemName").Replace("'", "''") & "','" & dtitems("ItemCode").Replace("'", "''") & "'," & dtitems("CategoryID") & ",'" & dtitems("category").Replace("'", "''") & "'," & Val(dtitems("mnfID")) & " ,'" & Replace(dtitems("mnfName"), "'", "''") & "'," & Val(dtitems("TotalQtyin")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (Val(dtitems("totalQtyIn")) * Val(dtitems("BaseWrate"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Val(dtitems("TotalQtyout")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (Val(dtitems("totalQtyOut")) * Val(dtitems("BaseWrate"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                End If


                frmProgress.changeprgValue(Val(frmProgress.prg.Value) + 1)
                dtitems.MoveNext()
            Loop

            ' For each row, a correlated subquery picks lastSupplierID from the tblItemStock row
            ' for the same ItemID with the latest lastInvDate. Items with no tblItemStock row get
            ' NULL here.
            ssql.Execute("Update   " & strTableName & " set supplierID=(Select top 1 lastSupplierID from tblItemStock where tblItemStock.ItemID=" & strTableName & ".ItemID Order by lastInvDate desc)")

            ' This step must run after the previous one: any supplierID left NULL or 0 is set to
            ' 100, so every row ends with a non-zero supplier.
            ssql.Execute("Update   " & strTableName & " set supplierID=100 where isnull(supplierID,0)=0 ")

            ' The caller uses the returned name to read the filled table.
            Return strTableName

        Catch ex As Exception
            ' On any failure the user sees only the exception text. Rows written by earlier
            ' sections stay in the table, because no transaction wraps the passes.
            MsgBox(ex.Message)
        End Try

    End Function
End Class
