' Turns each item row of the DGVItem grid into a batch record in tblItemStock before the inward
' transaction goes further. For each row with an item ID in its name-cell tag, batchManagement
' fills in missing unit and expiry values and resolves a batch code, generating one when the
' barcode cell holds the AutoBatch placeholder. It then looks the code up in the stock table and
' the item master, rejects codes held by another item, and inserts a new stock row or updates the
' existing one according to the row's batch mode. The grid cells are the shared state: values are
' read from them and generated codes are written back. The first failing row stops the run, and
' the caller gets False.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic
Imports System.IO.Compression
Imports System.Web.UI.WebControls
Imports System.Math
Imports System.Drawing.Color

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid column index for the third sale-rate percentage, read when a new stock row is inserted.
    ''' </summary>
    Const cSRate3Per As Integer = 21 'column for Srate3Per
    ''' <summary>
    ''' Grid column index for the fourth sale-rate percentage, read the same way.
    ''' </summary>
    Const cSRate4Per As Integer = 23

    ''' <summary>
    ''' Returns True only when every grid row was handled; the first row that fails stops the loop
    ''' and leaves the result False. A failure can happen on an unusable batch code, a duplicate
    ''' batch, a write that affects no rows, an unknown batch mode, or any exception.
    ''' </summary>
    Private Function batchManagement() As Boolean

        Dim ic As Integer
        Dim bcode As String
        Dim errorcount As Long
        Dim batchgenerated As Boolean

        Try

            batchgenerated = False
            bcode = ""
            errorcount = 0

            Dim batchbarcodeFound As Boolean = False

            For ic = 0 To DGVItem.RowCount - 1


                Dim batchID As Long = 0
                ' A missing tag becomes an empty string so that Val yields 0 and the row is
                ' skipped further down.
                If DGVItem(CItemName, ic).Tag Is Nothing Then
                    DGVItem(CItemName, ic).Tag = "" '' no batchUnique
                End If
                ' An empty unit keeps the later ToString call from failing when Unit1 is built
                ' into the SQL.
                If DGVItem(CUnit, ic).Value Is Nothing Then
                    DGVItem(CUnit, ic).Value = "" ''NO UNIT
                End If

                ' A missing, empty or unparsable expiry is replaced by one fixed default. Because
                ' of this, the CDate and Format calls in the SQL below always receive a valid
                ' date.
                If DGVItem(CExpiry, ic).Value Is Nothing Then
                    DGVItem(CExpiry, ic).Value = "12/Dec/2025" ''NO EXPIRY
                End If

                If DGVItem(CExpiry, ic).Value = "" Then
                    DGVItem(CExpiry, ic).Value = "12/Dec/2025"
                End If
                If Not IsDate(DGVItem(CExpiry, ic).Value) Then
                    DGVItem(CExpiry, ic).Value = "12/Dec/2025"
                End If

                ' Rows whose item ID is 0 get no database work at all.
                If Val(DGVItem(CItemName, ic).Tag) = 0 Then
                Else


                    ''''''''''''''''''''''''''''''''''''''''begin auto batch '''''''''''''''''
                    If DGVItem(cBarCode, ic).Value.ToString.ToUpper = "<AutoBatch>".ToUpper Then
                        ''autobatch
                        bcode = GetBatchCode(Val(DGVItem(CItemName, ic).Tag), batchID)

                        ' The generated code is written back into the grid, and batchbarcodeFound
                        ' remembers this so a later failure can restore the placeholder and the
                        ' user can retry.
                        DGVItem(cBarCode, ic).Value = bcode
                        batchbarcodeFound = True
                    Else

                        ' A typed barcode is used as it stands, and failure paths do not reset it.
                        bcode = DGVItem(cBarCode, ic).Value
                        batchbarcodeFound = False

                    End If
                    ''''''''''''''''''''''''''''''''''''''''''end auto batch''''''''''''''''''''''''''''''''


                    bcode = getbatchunique(bcode, Val(DGVItem(cMRP, ic).Value), DGVItem(CExpiry, ic).Value, DGVItem(cBatchMode, ic).Value)


                    ' getbatchunique signals an unusable combination of code, MRP, expiry and mode
                    ' by returning "0".
                    If bcode = "0" Then
                        batchgenerated = False
                        If batchbarcodeFound Then DGVItem(cBarCode, ic).Value = "<AutoBatch>" ''removing autobatch
                        batchManagement = False
                        Exit Try
                    End If


                    ' The grid now shows the unique batch code that the database statements below
                    ' use.
                    DGVItem(cBarCode, ic).Value = bcode

                    Dim foundBatchUnique As Boolean = False ''bachuniquefound then update else insert
                    Dim itemstockGroupID As Long = 1
                    ' Start from the grid's stock and item IDs; these are replaced by the stored
                    ' values when the batch already exists.
                    Dim itemstockid As Long = Val(DGVItem(CItemCode, ic).Tag())
                    Dim itemID As Long = Val(DGVItem(CItemName, ic).Tag())
                    Dim unitID As Boolean = False

                    ''''''''''''''''''''''''''''''''''''''''''''''''itemstockgroupID and unit and unitconv''''''''''''''''''''''''''''''''''''''''''''''
                    ''unit2_3check if unit2 or unit3 barcode is found in batch table if it is batchUnique will be found if not foundbatchunique=false
                    Dim rsStock As New sqlControl
                    ' Single quotes are doubled so the code can sit inside the SQL literal. Conv
                    ' adds both unit conversions, treating NULL as 0.
                    rsStock.Open("Select isnull(unit2conv,0)+isnull(unit3conv,0) as Conv ,* from tblitemStock where batchUnique='" & bcode.Replace("'", "''") & "'")
                    If Not rsStock.eof Then

                        '' batchUnique exists in stock
                        itemstockGroupID = Val(rsStock.Item("itemstockGroupId"))
                        itemstockid = Val(rsStock.Item("ItemStockID"))
                        itemID = Val(rsStock.Item("ItemID"))

                        ' Example: unit2conv 1 plus unit3conv 1 gives 2, so the batch counts as
                        ' multi-unit. If both are 0 or NULL, the sum is 0 and it does not.
                        If Val(rsStock.Item("Conv")) >= 2 Then
                            unitID = True
                        End If

                        foundBatchUnique = True
                    Else

                    End If

                    rsStock.Close()
                    Dim rsMaster As New sqlControl
                    ' Reads the item master joined to the stock rows whose UnitID is 0 or NULL.
                    ' When a row comes back, its conversions replace the unitID decided from the
                    ' stock table. For example, Conv1 = 1 and Conv2 = 1 sets unitID to False even
                    ' if the stock sum above was 2.
                    rsMaster.Open("(SELECT        isnull(unit2conv,0) AS cONV1 ,isnull(unit3conv,0) as Conv2 , dbo.tblItemMaster.Unit, dbo.tblItemMaster.ItemID, dbo.tblItemStock.UnitID FROM            dbo.tblItemMaster LEFT OUTER JOIN                          dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID WHERE  tblItemMaster.ItemID=" & itemID & " and     (ISNULL(dbo.tblItemStock.UnitID, 0) = 0))")
                    If Not rsMaster.eof Then
                        If Val(rsMaster("Conv1")) > 1 Or Val(rsMaster("Conv2")) > 1 Then
                            ''''From master conv exists
                            unitID = True
                        Else
                            ''''From master no conv exists
                            unitID = False
                        End If
                    End If
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''END itemstockgroupID and unit and unitconv''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


                    If isDuplicateBatchExists(bcode, txtItemName.Text, foundBatchUnique, itemID, itemstockGroupID) Then
                        ' The same batch code on a different item is refused, and the run ends
                        ' with False.
                        MsgBox("the batch " & bcode & " exists for another item", MsgBoxStyle.Critical)
                        If batchbarcodeFound Then DGVItem(cBarCode, ic).Value = "<AutoBatch>" ''removing autobatch
                        batchManagement = False
                        Exit Try
                    End If

                    Me.Cursor = Cursors.WaitCursor

                    Dim doinsert As Boolean
                    doinsert = True
                    Dim rsSave As New sqlControl


                    ''''''''''CHECK BEFOR INSERT OR UPDATE
                    Dim sql As String
                    ' Only rows judged single-unit are written. When unitID is True, neither the
                    ' insert nor the update runs, yet the row is still coloured as processed.
                    If unitID = False Then
                        If foundBatchUnique = False Then
                            ' A new batch gets the next group ID from GetMaxID before the insert
                            ' uses it.
                            itemstockGroupID = GetMaxID("tblItemStock", "ItemStockGroupId", "")

                            ' The insert stores grid prices and rates, all unit conversions as 1,
                            ' empty serial numbers and unit barcodes, UnitID 0, the expiry
                            ' formatted as dd-MMM-yyyy, and ActiveStatus 1.
                            sql = " INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,mrpper,Unit1Conv,Expirydate,SerialNo1,SerialNo2,SerialNo3,UnitID,DiscMode,Unit2Conv,Unit3Conv,Unit2BatchUnique,Unit3BatchUnique,Unit1,Unit2,Unit3,ActiveStatus,itemStockGroupId,BatchID) " & _
                                                "           VALUES( " & Val(itemID) & ",'" & Replace(bcode, "'", "''") & "','" & Replace(GetbatchCodefrombatchMRP(bcode), "'", "''") & "'," & Val(DGVItem(cMRP, ic).Value) & "," & Val(DGVItem(cRate, ic).Value) & " ," & Val(DGVItem(cCrate, ic).Value) & "," & Val(Val(DGVItem(cSRate1, ic).Value)) & "," & Val(DGVItem(cSRate2, ic).Value) & "," & Val(DGVItem(cSRate3, ic).Value) & "," & Val(Val(DGVItem(cSRate4, ic).Value)) & "," & Val(Val(DGVItem(cSRate5, ic).Value)) & "," & Val(Val(DGVItem(cSRate1Per, ic).Value)) & "," & Val(DGVItem(cSRate2Per, ic).Value) & "," & Val(DGVItem(cSRate3Per, ic).Value) & "," & Val(Val(DGVItem(cSRate4Per, ic).Value)) & "," & Val(Val(DGVItem(cSRate5Per, ic).Value)) & "," & Val(0) & " ," & Val(1) & " ,'" & Format(CDate(DGVItem(CExpiry, ic).Value), "dd-MMM-yyyy") & "', '" & Replace("", "'", "''") & "' ,'" & Replace("", "'", "''") & "' ,'" & Replace("", "'", "''") & "' ,0," & 0 & "," & Val(1) & "," & Val(1) & ",'','','" & DGVItem(CUnit, ic).Value.ToString.Replace("'", "''") & "','','',1," & Val(itemstockGroupID) & "," & Val(batchID) & ")"
                            rsSave.Execute(sql)
                            ' A RecordCount of zero after Execute is treated as a failed write.
                            ' Exit Function then returns False after closing both connections.
                            If rsSave.RecordCount > 0 Then
                                batchgenerated = True
                            Else
                                errorcount += 1
                                MsgBox("Error occured while saving batchcode. Please try again.")
                                Me.Cursor = Cursors.Default
                                rsMaster.Close()
                                rsSave.Close()
                                Exit Function
                            End If

                        Else
                            '''''''''''''''''update itemstock if batchUnique found
                            Select Case DGVItem(cBatchMode, ic).Value

                                '' these 3 modes only use unit0 in stock table
                                '' so copy all batchunique information to unit0 and fill in the unit2_3 details
                                Case "Normal Item Single Barcode", "Batch With Single MRP", "BoardRate Product Single Barcode"

                                    ' Targets the row by its ItemStockID with UnitID 0, rewriting
                                    ' BatchUnique as well as prices, expiry and unit 1. All
                                    ' conversions are reset to 1.
                                    sql = "update tblItemStock set itemstockGroupId =" & Val(itemstockGroupID) & ", BatchUnique='" & bcode.Replace("'", "''") & "',  BatchCode='" & Replace(GetbatchCodefrombatchMRP(bcode), "'", "''") & "',MRP=" & Val(DGVItem(cMRP, ic).Value) & ",Prate=" & Val(DGVItem(cPrate, ic).Value) & ",Crate=" & Val(DGVItem(cCrate, ic).Value) & ",Srate1=" & Val(Val(DGVItem(cSRate1, ic).Value)) & ",Srate2=" & Val(DGVItem(cSRate2, ic).Value) & ",Srate3=" & Val(DGVItem(cSRate3, ic).Value) & ",Srate4=" & Val(DGVItem(cSRate4, ic).Value) & ",Srate5=" & Val(DGVItem(cSRate5, ic).Value) & ",UnitConvID=" & Val(0) & ",Unit1Conv=1,Unit2Conv=1,Unit3Conv=1,Expirydate='" & Format(CDate(DGVItem(CExpiry, ic).Value), "dd-MMM-yyyy") & "',Unit1='" & DGVItem(CUnit, ic).Value.ToString.Replace("'", "''") & "',ActiveStatus=1,BatchID=" & Val(batchID) & " where  UnitID=0 and ItemStockID =" & Val(itemstockid)

                                    rsSave.Execute(sql)
                                    If Not rsSave.RecordCount > 0 Then
                                        MsgBox("Could not update batch " & bcode, MsgBoxStyle.Information)
                                        errorcount += 1
                                        Me.Cursor = Cursors.Default
                                        rsMaster.Close()
                                        rsSave.Close()
                                        Exit Function
                                    Else
                                        batchgenerated = True
                                    End If

                                Case "Batch With Multi MRP", "Batch With Multi MRP & Expiry"
                                    ''''''these 2 modes have batchuniques and explicit unit barcodes
                                    ''''no need to copy the batchunique of unit0 to unit23
                                    sql = "update tblItemStock set itemstockGroupId =" & Val(itemstockGroupID) & ", BatchCode='" & Replace(GetbatchCodefrombatchMRP(bcode), "'", "''") & "',MRP=" & Val(DGVItem(cMRP, ic).Value) & ",Prate=" & Val(DGVItem(cPrate, ic).Value) & ",Crate=" & Val(DGVItem(cCrate, ic).Value) & ",Srate1=" & Val(Val(DGVItem(cSRate1, ic).Value)) & ",Srate2=" & Val(DGVItem(cSRate2, ic).Value) & ",Srate3=" & Val(DGVItem(cSRate3, ic).Value) & ",Srate4=" & Val(DGVItem(cSRate4, ic).Value) & ",Srate5=" & Val(DGVItem(cSRate5, ic).Value) & ",UnitConvID=" & Val(0) & ",Unit1Conv=1,Unit2Conv=1,Unit3Conv=1,Expirydate='" & Format(CDate(DGVItem(CExpiry, ic).Value), "dd-MMM-yyyy") & "',ActiveStatus=1,Unit2BatchUnique='',Unit3BatchUnique='',BatchID=" & Val(batchID) & ",Unit1='" & DGVItem(CUnit, ic).Value.ToString.Replace("'", "''") & "' where BatchUnique='" & bcode.Replace("'", "''") & "' and UnitID=0"

                                    rsSave.Execute(sql)
                                    If Not rsSave.RecordCount > 0 Then
                                        MsgBox("Could not update batch " & bcode, MsgBoxStyle.Information)
                                        Me.Cursor = Cursors.Default
                                        errorcount += 1
                                        rsMaster.Close()
                                        rsSave.Close()
                                        Exit Function
                                    Else
                                        batchgenerated = True
                                    End If

                                ' An unrecognised batch mode shows a message and counts as a
                                ' failed row, which stops the run.
                                Case Else
                                    MsgBox("NOT FOUND")
                                    errorcount += 1
                                    Me.Cursor = Cursors.Default
                                    rsMaster.Close()
                                    rsSave.Close()
                                    Exit Function

                            End Select
                            Me.Cursor = Cursors.Default

                        End If
                    End If
                    doinsert = False
                    ''''''''''END CHECK BEFOR INSERT OR UPDATE

                    DGVItem.Rows(ic).Cells("ItemCode").Style.BackColor = Color.LightBlue
                    Me.Cursor = Cursors.Default


                    rsMaster.Close()
                    rsSave.Close()
                End If

                rs.Close()
            Next


            ' Reaching this line means no row left the loop early, so the run reports success
            ' unless an error was counted.
            If errorcount > 0 Then

                batchManagement = False

            Else
                batchManagement = True
            End If


        Catch ex As Exception
            ' Any exception shows its message, and the function returns False, the default value
            ' of its result.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' The Fill button only hands off to FillClick.
    ''' </summary>
    Private Sub btnFill_Click(sender As System.Object, e As System.EventArgs) Handles btnFill.Click
        FillClick()
    End Sub

End Class
