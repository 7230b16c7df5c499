' Builds offer rows in the touch-entry item grid, looks up a gift-voucher offer for the current
' bill, and handles the grid, search-box and entry-box events of the form. createNewRowForOffer
' copies an item's identity and pricing from a source row into the last grid row, then hands off
' to DGVItem_RowsAdded, which appends a blank row whenever the last row holds an item. AddRow
' creates those blank rows and so raises RowsAdded again, which stops once the new row's name is
' empty. The form-level rs must already sit on the item's stock record before an offer row is
' made, because several rate and cess values are read from it rather than from the source row. The
' search text drives a filter on bsdata, and the Hold setter reduces any save state to "Hold",
' "NoSave" or an empty string.
Imports System.Data.SqlClient


Imports System.Drawing

Imports ZensaNo.mdlVouchertype

Imports DCSCustomControls

Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

#Region "Global Variables"


#End Region

#Region "Form Event"
    ''' <summary>
    ''' Writes into the last grid row, adding one first if needed, so SourceRowIndex must point at
    ''' an existing filled row; the function sets no return value and exits with its default.
    ''' </summary>
    Private Function createNewRowForOffer(ByVal SourceRowIndex As Integer, ByVal OfferType As String, ByVal Qty As Double, ByVal Rate As Double, ByVal RateDiscPer As Double)

        Try
            ' An empty grid has no last row to write into, so one is created first.
            If dgvItem.Rows.Count = 0 Then
                AddRow(dgvItem)
            End If
            ' A row whose item-code tag is set already holds an item and gets a new row. A blank
            ' row from AddRow has an empty-string tag, which VB's string comparison treats as
            ' equal to Nothing, so that row is reused.
            If dgvItem.Item(CItemCode, dgvItem.RowCount - 1).Tag <> Nothing Then
                AddRow(dgvItem)
            End If

            ' Serial numbers are 1-based and equal the row count, so a third row gets 3.
            dgvItem.Item(CSlNo, dgvItem.Rows.Count - 1).Value = dgvItem.Rows.Count
            dgvItem.Item(CItemCode, dgvItem.Rows.Count - 1).Value = dgvItem.Item(CItemCode, SourceRowIndex).Value
            dgvItem.Item(CItemCode, dgvItem.Rows.Count - 1).Tag = dgvItem.Item(CItemCode, SourceRowIndex).Tag
            dgvItem.Item(CItemName, dgvItem.Rows.Count - 1).Value = dgvItem.Item(CItemName, SourceRowIndex).Value
            dgvItem.Item(CItemName, dgvItem.Rows.Count - 1).Tag = dgvItem.Item(CItemName, SourceRowIndex).Tag
            dgvItem.Item(cBarCode, dgvItem.Rows.Count - 1).Value = dgvItem.Item(cBarCode, SourceRowIndex).Value
            dgvItem.Item(CExpiry, dgvItem.Rows.Count - 1).Value = dgvItem.Item(CExpiry, SourceRowIndex).Value

            Dim rValue As String = OfferType

            ' The labels evaluate to "FIXED RATE" and "RATE DISCOUNT %". For example, a fixed-rate
            ' offer with Qty 2 and Rate 50 gives qty 2, rate 50, discount 0, while a rate-discount
            ' offer also keeps RateDiscPer, e.g. 10.
            Select Case rValue
                Case "Fixed Rate".ToUpper
                    dgvItem.Item(cQty, dgvItem.Rows.Count - 1).Value = Qty
                    dgvItem.Item(cFree, dgvItem.Rows.Count - 1).Value = 0
                    dgvItem.Item(cRate, dgvItem.Rows.Count - 1).Value = Rate
                    dgvItem.Item(cRateDiscPer, dgvItem.Rows.Count - 1).Value = 0
                Case "RATE DISCOUNT %".ToUpper
                    dgvItem.Item(cQty, dgvItem.Rows.Count - 1).Value = Qty
                    dgvItem.Item(cFree, dgvItem.Rows.Count - 1).Value = 0
                    dgvItem.Item(cRate, dgvItem.Rows.Count - 1).Value = Rate
                    dgvItem.Item(cRateDiscPer, dgvItem.Rows.Count - 1).Value = RateDiscPer
                ' Any other offer type zeroes quantity, free, rate and discount, so the row
                ' carries no amount of its own.
                Case Else
                    dgvItem.Item(cQty, dgvItem.Rows.Count - 1).Value = 0
                    dgvItem.Item(cFree, dgvItem.Rows.Count - 1).Value = 0
                    dgvItem.Item(cRate, dgvItem.Rows.Count - 1).Value = 0
                    dgvItem.Item(cRateDiscPer, dgvItem.Rows.Count - 1).Value = 0
            End Select

            dgvItem.Item(cMRP, dgvItem.Rows.Count - 1).Value = dgvItem.Item(cMRP, SourceRowIndex).Value
            dgvItem.Item(cStockMRP, dgvItem.Rows.Count - 1).Value = dgvItem.Item(cStockMRP, SourceRowIndex).Value
            ' Amount cells start at zero, and the bill-discount and taxable cells receive fixed
            ' text values rather than computed figures.
            dgvItem.Item(cGrossAmt, dgvItem.Rows.Count - 1).Value = 0
            dgvItem.Item(cDiscPer, dgvItem.Rows.Count - 1).Value = 0
            dgvItem.Item(cDiscAmount, dgvItem.Rows.Count - 1).Value = 0
            dgvItem.Item(cBillDisc, dgvItem.Rows.Count - 1).Value = "BillDisc"
            dgvItem.Item(ctaxable, dgvItem.Rows.Count - 1).Value = "dbltaxableValueAfterItemDiscount"
            ' Tax mode 0 gives no tax, while modes 1 and 2 copy the source row's tax percent. Any
            ' other mode leaves the cell as AddRow set it.
            If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                dgvItem.Item(ctaxPer, dgvItem.Rows.Count - 1).Value = 0
            ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                dgvItem.Item(ctaxPer, dgvItem.Rows.Count - 1).Value = dgvItem.Item(ctaxPer, SourceRowIndex).Value
            ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                dgvItem.Item(ctaxPer, dgvItem.Rows.Count - 1).Value = dgvItem.Item(ctaxPer, SourceRowIndex).Value
            End If
            ' Tax amounts and their tags all start at zero, leaving the tax values to later
            ' recalculation.
            dgvItem.Item(ctax, dgvItem.Rows.Count - 1).Value = 0
            dgvItem.Item(cIGST, dgvItem.Rows.Count - 1).Value = 0
            dgvItem.Item(cSGST, dgvItem.Rows.Count - 1).Value = 0
            dgvItem.Item(cCGST, dgvItem.Rows.Count - 1).Value = 0
            dgvItem.Item(ctax, dgvItem.Rows.Count - 1).Tag = 0
            dgvItem.Item(cIGST, dgvItem.Rows.Count - 1).Tag = 0
            dgvItem.Item(cSGST, dgvItem.Rows.Count - 1).Tag = 0
            dgvItem.Item(cCGST, dgvItem.Rows.Count - 1).Tag = 0

            dgvItem.Item(cNetAmount, dgvItem.Rows.Count - 1).Value = 0
            ' The item ID value is copied, but its tag is reset to 0 rather than copied.
            dgvItem.Item(cItemID, dgvItem.Rows.Count - 1).Value = dgvItem.Item(cItemID, SourceRowIndex).Value
            dgvItem.Item(cItemID, dgvItem.Rows.Count - 1).Tag = 0

            dgvItem.Item(cRateinclusive, dgvItem.Rows.Count - 1).Value = dgvItem.Item(cRateinclusive, SourceRowIndex).Value
            ' These values come from rs, not from the source row, so rs must be positioned on the
            ' same item or the offer row gets another item's rates.
            dgvItem.Item(cPrate, dgvItem.Rows.Count - 1).Value = rs("Prate")
            dgvItem.Item(cCrate, dgvItem.Rows.Count - 1).Value = rs("Crate")
            dgvItem.Item(CUnit, dgvItem.Rows.Count - 1).Tag = rs("Unit1")

            dgvItem.Item(cCCessPer, dgvItem.Rows.Count - 1).Value = rs("CessPer")
            dgvItem.Item(cCCompCessQty, dgvItem.Rows.Count - 1).Value = rs("CompCessQty")

            dgvItem.Item(cAgentCommPer, dgvItem.Rows.Count - 1).Value = 0
            dgvItem.Item(cCoolie, dgvItem.Rows.Count - 1).Value = 0

            ' Flags the row as an offer line, unlike ordinary rows.
            dgvItem.Item(cBlnOfferItem, dgvItem.Rows.Count - 1).Value = 1


            StyleGridRow(dgvItem, dgvItem.Rows.Count - 1, 3)

            ' Calls the RowsAdded handler directly, ignoring its unused arguments, so a blank
            ' trailing row follows the new offer row.
            DGVItem_RowsAdded(Nothing, Nothing)

        Catch ex As Exception
            ' Errors are shown and not rethrown, and whatever cells were already filled stay in
            ' the grid.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Exit Function

    End Function


    ''' <summary>
    ''' Returns True and fills myOfferDetails when an active offer covers the voucher date, its gift
    ''' amount is above zero, and the bill balance exceeds its threshold. It returns False when
    ''' there is no match or on any error, because the exception is swallowed and the Boolean
    ''' default stays.
    ''' </summary>
    Private Function checkgiftVoucherapplicable() As Boolean

        Try


            Dim mysqlcontrol1 As New sqlControl
            ' The voucher date is written into the SQL as a dd/MMM/yyyy literal, and Val reads
            ' only the numeric prefix of the balance label, so "1500.50" gives 1500.5 and
            ' non-numeric text gives 0. Rows come ordered by offer start date.
            mysqlcontrol1.Open(" SELECT        TOP (100) PERCENT dbo.tblOffer.OfferName,tblOfferGift.OfferstartDaysFromInvdate,tblOfferGift.OfferEndDaysFromInvdate, dbo.tblOffer.OfferStartDate, dbo.tblOffer.OfferEndDate, dbo.tblOffer.ID," _
                               & " dbo.tblOfferGift.GiftVoucherName, dbo.tblOfferGift.GiftWhenBillAmtGreater, dbo.tblOfferGift.ID as OfferGiftID, dbo.tblOfferGift.GiftVchAmt, dbo.tblOfferGift.EligibilityBillAmount, dbo.tblOfferGift.GiftCategoryWise, dbo.tblOfferGift.GiftCategoryID, dbo.tblOfferGift.GiftDescription," _
                               & " dbo.tblOffer.activestatus" _
                               & ", dbo.tblOfferGift.ValidityStartDate, dbo.tblOfferGift.ValidityEndDate " _
                               & " FROM            dbo.tblOffer INNER JOIN dbo.tblOfferGift ON dbo.tblOffer.ID = dbo.tblOfferGift.ID" _
                               & " WHERE        ('" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' BETWEEN dbo.tblOffer.OfferStartDate AND dbo.tblOffer.OfferEndDate)" _
                               & " AND (" & Val(lblBalance.Text) & " > dbo.tblOfferGift.GiftWhenBillAmtGreater) " _
                                    & " GROUP BY dbo.tblOfferGift.ValidityStartDate, dbo.tblOfferGift.ValidityEndDate, dbo.tblOffer.OfferName,tblOfferGift.OfferstartDaysFromInvdate,tblOfferGift.OfferEndDaysFromInvdate, dbo.tblOffer.OfferStartDate, dbo.tblOffer.OfferEndDate" _
                                         & ", dbo.tblOffer.ID,dbo.tblOfferGift.ID, dbo.tblOfferGift.GiftVoucherName, dbo.tblOfferGift.GiftWhenBillAmtGreater," _
                                             & " dbo.tblOfferGift.GiftVchAmt, dbo.tblOfferGift.EligibilityBillAmount, dbo.tblOfferGift.GiftCategoryWise," _
                                                & " dbo.tblOfferGift.GiftCategoryID, dbo.tblOfferGift.GiftDescription, dbo.tblOffer.activestatus" _
                                                & " HAVING        (dbo.tblOfferGift.GiftVchAmt > 0) AND (dbo.tblOffer.activestatus = 1)  ORDER BY dbo.tblOffer.OfferStartDate ")
            ' Only the first row is read, so the earliest-starting qualifying offer wins.
            If Not mysqlcontrol1.eof Then
                myOfferDetails.OfferID = Trim(mysqlcontrol1("ID"))
                myOfferDetails.OfferGiftID = Trim(mysqlcontrol1("OfferGiftID"))
                myOfferDetails.OfferName = Trim(mysqlcontrol1("OfferName"))
                ' The stored start and end dates come from the gift's validity columns, not from
                ' the offer's own date range.
                myOfferDetails.OfferStartDate = mysqlcontrol1("ValidityStartDate")
                myOfferDetails.OfferEndDate = mysqlcontrol1("ValidityEndDate")
                myOfferDetails.GiftVoucherName = Trim(mysqlcontrol1("GiftVoucherName"))
                myOfferDetails.GiftWhenBillAmtGreater = Val(mysqlcontrol1("GiftWhenBillAmtGreater"))
                myOfferDetails.GiftVchAmt = Val(mysqlcontrol1("GiftVchAmt"))
                myOfferDetails.EligibilityBillAmount = Val(mysqlcontrol1("EligibilityBillAmount"))
                myOfferDetails.GiftDescription = Trim(mysqlcontrol1("GiftDescription"))
                myOfferDetails.OfferEndDaysFromInvdate = Val(mysqlcontrol1("OfferEndDaysFromInvdate"))
                myOfferDetails.OfferstartDaysFromInvdate = Val(mysqlcontrol1("OfferstartDaysFromInvdate"))
                checkgiftVoucherapplicable = True
            Else
                checkgiftVoucherapplicable = False
            End If


        Catch ex As Exception

        End Try
        Exit Function

    End Function
    ''' <summary>
    ''' Keeps one empty row at the bottom of the grid. Adding that row raises this event again, but
    ''' the new row's name is empty, so the chain stops after one row. Errors such as a null name
    ''' value are swallowed.
    ''' </summary>
    Private Sub DGVItem_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvItem.RowsAdded
        Try
            If dgvItem.Item(CItemName, dgvItem.Rows.Count - 1).Value.ToString <> "" Then
                AddRow(dgvItem)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The setter normalises any text to a save state. Text containing "Hold" (any case) becomes
    ''' "Hold", or "NoSave" without new-entry permission. Text containing "Cancel" becomes "Hold"
    ''' with no permission check. Anything else becomes empty, or "NoSave" when the user lacks
    ''' update permission in edit mode or new-entry permission otherwise.
    ''' </summary>
    Private Property Hold() As String
        Get
            Return MSTRhold
        End Get
        Set(value As String)
            MSTRhold = value
            If InStr(MSTRhold, "Hold", CompareMethod.Text) > 0 Then
                MSTRhold = "Hold"
                If CheckUserPermission(UserActivity.new_Entry, MVchTypeID & "Key", False, "") = False Then
                    MSTRhold = "NoSave"
                End If

            ElseIf InStr(MSTRhold, "Cancel", CompareMethod.Text) > 0 Then
                MSTRhold = "Hold"
            Else
                MSTRhold = ""
                If CheckUserPermission(IIf(mytrans.BlnEditMode = True, UserActivity.UpdateEntry, UserActivity.new_Entry), MVchTypeID & "Key", False, "") = False Then
                    MSTRhold = "NoSave"
                End If
            End If

        End Set
    End Property


    ''' <summary>
    ''' Bulk-inserts every row of dt into tblSalesItem over its own connection built from mycn's
    ''' connection string. No column mappings are set, so SqlBulkCopy matches columns by position
    ''' and dt must follow the table's column order. Exceptions reach the caller, and the Using
    ''' blocks still dispose the connection.
    ''' </summary>
    Public Sub PerformBulkCopy(ByVal dt As DataTable)
        Using cn As New SqlConnection(mycn.ConnectionString)
            cn.Open()
            Using copy As New SqlBulkCopy(cn)
                copy.DestinationTableName = "tblSalesItem"
                copy.WriteToServer(dt)
                copy.Close()
            End Using
            cn.Close()
        End Using
    End Sub
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus

        textboxlostfocus(txtSearch)
    End Sub
    ''' <summary>
    ''' Filters bsdata by the search text and shows the search panel; the first result column is
    ''' hidden only when there are more than two columns.
    ''' </summary>
    Private Sub ShowSubWindow(ByVal SearchString As String)
        Try
            If dgvSubMenu.Columns.Count > 2 Then dgvSubMenu.Columns(0).Visible = False
        Catch ex As Exception

        End Try
        Try

            ' An empty search sends a pattern that matches every non-null value in ANYWHERE, i.e.
            ' the full list.
            If SearchString = "" Then bsdata.Filter(String.Format("ANYWHERE like  '%{0}%' ", ""))
            If SearchString <> "" Then

                ' Brackets make % and * literal in a LIKE expression, so typing "50%" searches for
                ' that text rather than treating % as a wildcard.
                If InStr(SearchString, "%") > 0 Or InStr(SearchString, "*") > 0 Then
                    SearchString = SearchString.Replace("%", "[%]")
                    SearchString = SearchString.Replace("*", "[*]")
                End If
                Dim strPrimary As String = ""
                Dim strSecondary As String = ""
                ' The first search type matches the text anywhere in ANYWHERE. Other types do a
                ' prefix match on the column named by the combo box text. Single quotes are
                ' doubled, so ab'c becomes ab''c.
                If cboSearchType.SelectedIndex = 0 Then
                    bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", SearchString.Replace("'", "''")))
                Else
                    bsdata.Filter(String.Format(cboSearchType.Text + "  like  '{0}%' ", SearchString.Replace("'", "''")))
                End If
                panelsearch.Visible = True
                panelsearch.BringToFront()
                dgvSubMenu.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                dgvSubMenu.Visible = True
                If dgvSubMenu.Columns.Count > 2 Then dgvSubMenu.Columns(0).Visible = False
            Else
                panelsearch.Visible = True
                panelsearch.BringToFront()
            End If
            panelsearch.BackColor = dgvSubMenu.AlternatingRowsDefaultCellStyle.BackColor
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Clearing the search box resets the small grid and every item entry box, so a new item starts
    ''' from blank values.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        If txtSearch.Text.Length = 0 Then
            InitSmallGrid()
            txtItemName.Text = ""
            txtSearch.Text = ""
            txtItemName.Tag = ""
            txtSearch.Tag = ""
            txtItemDiscAmount.Text = ""
            txtRateDiscPer.Text = ""
            txtItemDiscPer.Text = ""
            txtNetAmount.Text = ""
            txtRate.Text = ""
            GoTo Exitsub
        End If
Exitsub:
    End Sub

    ''' <summary>
    ''' Each change to quantity, free or rate recalculates the item amount, and any error during
    ''' that calculation is ignored.
    ''' </summary>
    Private Sub txtQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXTqTY.TextChanged
        On Error Resume Next
        calcItemAmount()
    End Sub

    Private Sub txtFree_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFree.TextChanged
        On Error Resume Next
        calcItemAmount()
    End Sub

    Private Sub txtRate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRate.TextChanged
        On Error Resume Next
        calcItemAmount()
    End Sub


    ''' <summary>
    ''' Cells act as buttons by their displayed value. The last row is excluded, because it is the
    ''' blank trailing row.
    ''' </summary>
    Private Sub DGVItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItem.CellClick
        Try
            If (dgvItem.Rows.Count - 1) > e.RowIndex Then
                If e.RowIndex < 0 Then Exit Sub

                Select Case CStr(dgvItem.CurrentCell.Value)
                    Case "Yes"
                        MsgBox(dgvItem.CurrentCell.Tag)
                    Case "-"
                        If Val(dgvItem.Item(cQty, e.RowIndex).Value) > 0 Then
                            ' Rounds before subtracting and never goes below 0. Convert.ToInt32
                            ' rounds half to even, so 2.5 becomes 2 and then 1, and 0.4 becomes 0
                            ' and then stays 0.
                            dgvItem.Item(cQty, e.RowIndex).Value = Math.Max(0, Convert.ToInt32(Val(dgvItem.Item(cQty, e.RowIndex).Value)) - 1)
                        End If
                        CALCTOTAL()
                        txtSearch.Focus()
                    Case "+"
                        ' Adds 1 without rounding, so 2.5 becomes 3.5.
                        dgvItem.Item(cQty, e.RowIndex).Value = Val(dgvItem.Item(cQty, e.RowIndex).Value) + 1
                        CALCTOTAL()
                        txtSearch.Focus()
                    Case "*"
                        If MsgBox("Do you want to remove this item '" & dgvItem.Item(CItemCode, e.RowIndex).Value & "'", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            dgvItem.Rows.RemoveAt(e.RowIndex)
                            CALCTOTAL()
                            ' After removal, the row that moved up into the same index is
                            ' selected.
                            dgvItem.Rows(e.RowIndex).Selected = True
                            txtSearch.Focus()
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a row from the grid's columns, giving Object-typed cells an empty-string value and
    ''' tag and Boolean cells False. Cells of other types keep their defaults. Adding the row raises
    ''' RowsAdded, and errors are ignored.
    ''' </summary>
    Private Sub AddRow(ByVal dgvTarget As DataGridView)
        On Error Resume Next

        Dim NewRow As New DataGridViewRow()
        NewRow.CreateCells(dgvTarget)

        Dim i As Integer
        For i = 0 To NewRow.Cells.Count - 1
            If NewRow.Cells(i).ValueType.ToString = "System.Object" Then
                NewRow.Cells(i).Value = ""
                NewRow.Cells(i).Tag = ""
            ElseIf NewRow.Cells(i).ValueType.ToString = "System.Boolean" Then
                NewRow.Cells(i).Value = False
                NewRow.Cells(i).Tag = ""
            End If
        Next
        dgvTarget.Rows.Add(NewRow)

    End Sub
    ''' <summary>
    ''' Returns the index of the first row with a non-blank name whose item-code tag equals
    ''' ItemStockID, or -1 if none matches. Both sides go through CInt, so an ID outside the Int32
    ''' range throws OverflowException to the caller, since nothing here catches it.
    ''' </summary>
    Private Function getrowIndexOnItemStockID(ByRef ItemStockID As Long) As Int32
        Dim myRow As Int32 = -1
        For i As Integer = 0 To dgvItem.RowCount - 1
            If Trim(dgvItem.Item(CItemName, i).Value) <> "" Then
                If CInt(Val(dgvItem.Item(CItemCode, i).Tag.ToString)) = CInt(Val(ItemStockID)) Then
                    myRow = i
                    Exit For
                End If
            End If
        Next

        Return myRow
    End Function

#End Region

End Class
