' Decodes barcodes from weighing scales and billing machines and turns them into bill lines on the
' touch-entry form. Each routine takes a comma-separated pattern string whose parts carry a field
' length after an "=" sign. It cuts fixed-width fields out of the barcode with Mid, at offsets
' built by adding those lengths. FillItemsFromSQLInjection looks up a whole bill in the database
' and pushes each row through the form's fill controls. getBatchCodeFromWeighingMachine splits one
' label into item code, quantity and rate, and getSlabbasedTaxRate maps a price to an IGST
' percentage through price slabs.
Imports System.IO.Ports
Imports System.Drawing.Drawing2D

Imports Bitmap = System.Drawing.Bitmap
Imports Graphics = System.Drawing.Graphics
Imports Image = System.Drawing.Image
Imports BarcodeFree


Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The pattern needs at least four parts, e.g. "s=2,m=3,b=4,d=6": skip 2 characters, then a
    ''' 3-character machine number, a 4-character bill number and a 6-character ddmmyy date. Returns
    ''' False on a short pattern, a short barcode or any runtime error, and True otherwise, even
    ''' when no rows match.
    ''' </summary>
    Function FillItemsFromSQLInjection(barCode As String, PatternString As String) As Boolean
        On Error GoTo fail
        Dim success As Boolean = True
        Dim patterns() As String

        patterns = Split(PatternString, ",")
        If UBound(patterns) < 3 Then
            success = False
            Return False
        End If

        Dim t() As String = Split(patterns(0), "=")
        Dim MachineNumberstart As String = Val(t(1))
        t = Split(patterns(1), "=")
        Dim MachineNumberLen As Long = Val(t(1))
        Dim BillNumberLen As Long
        Dim BillDateLen As Long
        If UBound(patterns) > 1 Then
            t = Split(patterns(2), "=")
            BillNumberLen = Val(t(1))
        End If
        If UBound(patterns) > 2 Then
            t = Split(patterns(3), "=")
            BillDateLen = Val(t(1))
        End If

        ' The barcode must hold the skipped prefix and all three fields; with the example that is
        ' 2+3+4+6 = 15 characters.
        If Len(barCode) < Val(MachineNumberstart + MachineNumberLen + BillNumberLen + BillDateLen) Then
            success = False
            Return False
        End If


        ' The start value counts characters to skip, so 1 is added to get Mid's 1-based position.
        Dim MachineNumber As String = Mid(barCode, CInt(MachineNumberstart + 1), CInt(MachineNumberLen))
        Dim billNumber As String = Mid(barCode, CInt(MachineNumberstart + MachineNumberLen + 1), CInt(BillNumberLen))
        Dim billdate As String = Mid(barCode, CInt(MachineNumberstart + MachineNumberLen + BillNumberLen + 1), CInt(BillDateLen))
        ' Rebuilds ddmmyy as day/month name/20yy, e.g. "050324" gives "05/", the shortened name of
        ' month 3, then "/2024", so CDate below can read it.
        billdate = Mid(billdate, 1, 2) & "/" & myleft(MonthName(CInt(Mid(billdate, 3, 2))), 3) & "/20" & Mid(billdate, 5, 2)

        Dim rsTmp As New sqlControl


        ' Matches the bill by machine number with quotes doubled, numeric bill number, and the
        ' day, month and year of the date. Each log line's PLU number is joined to the item master
        ' and to that item's lowest active stock ID.
        rsTmp.Open("SELECT        dbo.JHMA_Logs.ID, dbo.JHMA_Logs.MachineNo, dbo.JHMA_Logs.BillNo, dbo.JHMA_Logs.BillDate, dbo.JHMA_Logs.BarCodeInLabel, dbo.JHMA_Logs.Itemcode, dbo.JHMA_Logs.BarCode, dbo.JHMA_Logs.PluNo, 
                         dbo.JHMA_Logs.Qty, dbo.JHMA_Logs.Price, dbo.JHMA_Logs.Total, dbo.JHMA_Logs.InvNo, dbo.tblItemStock.ItemStockID, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode , dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemID,tblItemStock.BatchUnique
FROM            dbo.JHMA_Logs INNER JOIN
                         dbo.tblItemMaster ON CAST(dbo.JHMA_Logs.PluNo AS varchar(50)) = dbo.tblItemMaster.PLUNo INNER JOIN
                         dbo.tblItemStock ON dbo.tblItemStock.ItemStockID = (SELECT MIN(s.ItemStockID) FROM dbo.tblItemStock s WHERE s.ItemID = dbo.tblItemMaster.ItemID AND s.ActiveStatus = 1) where MachineNo='" & Replace(MachineNumber, "'", "''") & "' AND BillNo=" & Val(billNumber) & " AND day(BillDate)='" & CDate(billdate).Day & "' and Month(BillDate)='" & Month(CDate(billdate)) & "' and Year(BillDate)='" & Year(CDate(billdate)) & "'  ")
        ' Each matching log line becomes one bill line: the text boxes are loaded first, then
        ' btnFill_Click adds the line using whatever the boxes hold at that moment.
        While Not rsTmp.eof

            TXTqTY.Text = Format(Val(rsTmp("Qty")), DCSApp.GBizQty)
            fillItemSub(rsTmp("ItemCode"), Val(rsTmp("ItemID")), Val(rsTmp("ItemStockID")), rsTmp("BatchUnique"), True, rsTmp("BatchUnique"))
            txtRate.Text = Format(Val(rsTmp("price")), DCSApp.GBizAmt)
            txtItemName.Text = rsTmp("ItemName")
            btnFill_Click(Nothing, Nothing)
            rsTmp.MoveNext()
        End While

        success = True
        Return True
fail:
        Return False
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Resume Next
    End Function
    ''' <summary>
    ''' The pattern's first part holds two prefixes as "A/B", and the length of A is the prefix
    ''' length; the next parts give item code, quantity and rate lengths. Returns the item code and
    ''' sets retWeight and retrate. A barcode with neither prefix comes back unchanged, and a
    ''' pattern with fewer than four parts gives "0".
    ''' </summary>
    Function getBatchCodeFromWeighingMachine(ByVal batchcode As String, ByRef retWeight As Double, ByRef retrate As Double, mStrbarCodePattern As String, MDBlFactor As Double) As String
        On Error GoTo fail
        Dim MWM_IdentifierLenstr As String

        Dim patterns() As String

        patterns = Split(mStrbarCodePattern, ",")
        If UBound(patterns) < 3 Then
            getBatchCodeFromWeighingMachine = 0
            Exit Function
        End If
        Dim t() As String

        ' A first part without "/" is the old format: both prefixes become the whole part, and the
        ' shared MWM_IdentifierLen is set to 0 instead of the prefix length.
        If InStr(1, patterns(0), "/", CompareMethod.Text) > 0 Then
            t = Split(patterns(0), "/")
            MWM_IdentifierLenstr = Len(t(0))
            MWM_IdentifierLen = MWM_IdentifierLenstr
        Else
            MsgBox("Old Weighing machine format detected. please change to new with qty Field also", MsgBoxStyle.Critical)
            MWM_IdentifierLenstr = Len(patterns(0))
            MWM_IdentifierLen = 0
            t = New String() {patterns(0), patterns(0)}
        End If
        Dim t2() As String = Split(patterns(1), "=")
        Dim IDItemCodeLen As Long = Val(t2(1))
        Dim IDQtyLen As Long
        Dim IDRateLen As Long
        If UBound(patterns) > 1 Then
            t2 = Split(patterns(2), "=")
            IDQtyLen = Val(t2(1))
        End If
        If UBound(patterns) > 2 Then
            t2 = Split(patterns(3), "=")
            IDRateLen = Val(t2(1))
        End If
        If UCase(t(0)) <> UCase(myleft(batchcode, CInt(MWM_IdentifierLenstr))) And UCase(t(1)) <> UCase(myleft(batchcode, CInt(MWM_IdentifierLenstr))) Then
            getBatchCodeFromWeighingMachine = batchcode
            Exit Function
        End If
        Dim mActualBarcode As String = UCase(myleft(batchcode, CInt(MWM_IdentifierLenstr)))

        Dim ItemCode As String = Mid(batchcode, CInt(MWM_IdentifierLenstr + 1), CInt(IDItemCodeLen))
        Dim StrQtyManagedByWeighingMatch As Boolean = False
        ' A label starting with the first prefix carries a plain quantity. Otherwise the quantity
        ' is a weight divided by MDBlFactor, which is 1000 when passed as 0, so "01250" becomes
        ' 1.25.
        If mActualBarcode = t(0) Then StrQtyManagedByWeighingMatch = True

        If MDBlFactor = 0 Then MDBlFactor = 1000
        Dim Qty As String = Mid(batchcode, CInt(MWM_IdentifierLenstr + IDItemCodeLen + 1), CInt(IDQtyLen))
        If StrQtyManagedByWeighingMatch = True Then
            Qty = Val(Qty)
        Else
            Qty = (Val(Qty) / MDBlFactor)
        End If

        Dim rate As String = Mid(batchcode, CInt(MWM_IdentifierLenstr + IDItemCodeLen + IDQtyLen + 1), CInt(IDRateLen))

        getBatchCodeFromWeighingMachine = ItemCode

        retWeight = CDbl(Qty)
        ' The rate digits are taken as they are, with no scaling.
        retrate = Val(rate)

        Exit Function
fail:
        ' On error the message is shown, and the function returns whatever value was set before
        ' the failure.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' slabtaxString holds four slabs separated by "//", each
    ''' "low&lt;-&gt;high&lt;-&gt;taxClassID". The first slab whose inclusive range holds rate gives
    ''' the tax class, e.g. rate 1200 matches "1000&lt;-&gt;99999&lt;-&gt;5" and picks class 5. That
    ''' class's IGSTTaxPer is returned.
    ''' </summary>
    Private Function getSlabbasedTaxRate(slabtaxString As String, rate As Double) As Double
        Dim retTaxId As Long
        Dim harray As String()
        Try
            Dim element(4), rx(4) As String
            harray = Split(slabtaxString, "//")
            element(0) = harray(0)
            element(1) = harray(1)
            element(2) = harray(2)
            element(3) = harray(3)
            Dim t As Double = rate
            Dim carray() As String, i As Integer
            Dim loop_index As Long
            loop_index = 0
            Do
                carray = Split(harray(loop_index), "<->")

                ' If no slab matches, retTaxId stays 0 and the lookup below runs with 0.
                If t >= Val(carray(0)) And t <= Val(carray(1)) Then
                    i = loop_index
                    retTaxId = Val(carray(2))
                    Exit Do
                End If
                loop_index = loop_index + 1
            Loop While loop_index <= 3
            Dim rs As New sqlControl
            rs.Open("select  * from tbltaxclass where TaxClassID=" & Val(retTaxId))

            If Not rs.eof Then
                getSlabbasedTaxRate = Val(rs("IGSTTaxPer"))
                getSlabbasedTaxRate = Val(rs("IGSTTaxPer"))
                Exit Function
            End If
            getSlabbasedTaxRate = 0
        Catch ex As Exception
            getSlabbasedTaxRate = 0
        End Try
    End Function
End Class
