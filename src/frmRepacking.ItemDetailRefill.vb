' Fills two two-column item-detail grids, dgvItemMaster and dgvItemMasterRaw, from one row of the
' stock view vwstockQty, chosen by an item stock id. Both functions read through the form's shared
' recordset rs and depend on the same form state: the tax-mode combo, the tax percent box, the
' voucher date and MParentVchTypeID. Each clears its grid, then adds the same fixed sequence of
' label/value rows. Each also sets a quantity-on-hand label, and then hides three rows by index,
' so the row order is part of how the grid works.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the stock row is found and the grid is filled. It returns False when
    ''' no row matches, or when any step throws; in that case the exception message is shown in a
    ''' message box.
    ''' </summary>
    Private Function RefilDGVItem(Itemstockid As Integer) As Boolean
        Try


            Dim tmpMRP As Double = 0
            Dim tmpTaxPer As Double = 0
            Dim BatchUnique As Long = 1000

            ' The label is reset to zero with the toolbar colour first, so a missing row or a null
            ' quantity leaves it neutral instead of showing the previous item's value.
            lblQoh.BackColor = tlbgrid.BackColor
            lblQoh.Text = 0
            ' rs is reopened only for a positive id. With zero or a negative id the loop below
            ' reads whatever rs already holds, so callers must pass a valid id or have rs
            ' positioned on purpose.
            If Itemstockid > 0 Then rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
            dgvItemMaster.Rows.Clear()
            Dim mytmpCon As New sqlControl
            If Not rs.eof Then

                ' Each row holds a display label in the first cell and the raw value in the
                ' second. For name, code and batch, the label is the value itself.
                dgvItemMaster.Rows.Add(rs("ItemName"), rs("ItemName"))
                If Not IsDBNull(rs("ItemQOH")) Then lblQoh.Text = Val(rs("ItemQOH"))
                ' A negative stock quantity, for example -3, tints the label pale violet red; zero
                ' or positive keeps the toolbar colour.
                If Val(lblQoh.Text) < 0 Then lblQoh.BackColor = Color.PaleVioletRed Else lblQoh.BackColor = tlbgrid.BackColor
                dgvItemMaster.Rows.Add(rs("Itemcode"), rs("Itemcode"))
                dgvItemMaster.Rows.Add(rs("BatchUnique"), rs("BatchUnique"))
                ' An expiry date is shown only when the item is flagged for expiry (BlnExpiry = 1)
                ' and the field parses as a date. Otherwise the row still exists with a fixed date
                ' string, which keeps the row count and positions unchanged.
                If Val(rs("BlnExpiry")) = 1 And IsDate(rs("ExpiryDate")) Then
                    dgvItemMaster.Rows.Add("Expiry" & FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate))
                Else
                    dgvItemMaster.Rows.Add("ExpiryNA", "20-Jun-2025")

                End If
                ' A null MRP cannot be assigned to a Double, so it throws here and the function
                ' ends through the catch block with False.
                Dim dblMrp As Double = rs("MRP")
                ' The extra Prate row for voucher type 20 shifts every later row down by one. This
                ' is why hideFrom below starts at 9 instead of 8.
                Select Case MParentVchTypeID

                    Case Is = 20
                        dgvItemMaster.Rows.Add("Prate" & FormatAmt(Val(rs("Prate")), DCSApp.Gdecimal), Val(rs("Prate")))
                    Case Else
                End Select
                dgvItemMaster.Rows.Add("MRP" & FormatAmt(Val(dblMrp), DCSApp.Gdecimal), Val(dblMrp))

                dgvItemMaster.Rows.Add("Unit " & rs("Unit1"), rs("Unit1"))

                Dim GsTTaxPer As Double
                ' The selected tax mode comes from the combo's item data string as a number. Mode
                ' 0 means no tax, mode 1 takes the percent typed in txtTaxPer, and mode 2 uses the
                ' item's own rate. A non-numeric value throws and is caught below.
                If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0 Then
                    dgvItemMaster.Rows.Add("Tax%NA", 0)
                Else
                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 1 Then
                        dgvItemMaster.Rows.Add("Tax%" & FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal), Val(txtTaxPer.Text))
                    ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                        ' When an item has more than one tax class, its rate is looked up through
                        ' dbo.GetTaxPer for the voucher date in dtpVchDate. If that query returns
                        ' no row, the IGSTTaxPer column of the stock view is used instead, which
                        ' is the same source as the single-class path.
                        If Val(rs("NoofTaxClass")) > 1 Then
                            Dim mytmpCon1 As New sqlControl
                            mytmpCon1.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs("ItemID"))
                            If mytmpCon1.eof = False Then
                                ' The FormatAmt result is stored back into a Double, so the rate
                                ' carries the form's decimal setting DCSApp.Gdecimal before it is
                                ' written to the grid.
                                GsTTaxPer = FormatAmt(Val(Val(mytmpCon1("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                GsTTaxPer = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If
                        Else
                            GsTTaxPer = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                        End If
                        dgvItemMaster.Rows.Add("Tax%" & FormatAmt(Val(GsTTaxPer), DCSApp.Gdecimal), Val(GsTTaxPer))
                    Else
                        ' Any other mode value adds a zero tax row and also resets txtTaxPer to 0,
                        ' so no earlier percent stays in the box.
                        dgvItemMaster.Rows.Add("Tax%NA", 0)
                        txtTaxPer.Text = 0
                    End If

                End If

                ' Both cases add the same PRI row. This keeps its position the same for every
                ' voucher type.
                Select Case mytrans.MParentVchTypeID
                    Case Is = 20
                        dgvItemMaster.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                    Case Else
                        dgvItemMaster.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                End Select
                dgvItemMaster.Rows.Add("CRATE" & FormatAmt(Val(rs("CRate")), DCSApp.Gdecimal), rs("CRate"))
                dgvItemMaster.Rows.Add("PRATE" & FormatAmt(Val(rs("PRate")), DCSApp.Gdecimal), rs("PRate"))
                dgvItemMaster.Rows.Add("UnitID" & FormatAmt(Val(rs("UNITID")), DCSApp.Gdecimal), rs("UNITID"))

                ' Cess values are taken from the item only in tax mode 2. Every other mode still
                ' adds two zero rows, so AgentCom and Coolie keep the same indexes in every mode.
                If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                    dgvItemMaster.Rows.Add("CessPer" & FormatAmt(Val(rs("CessPer")), DCSApp.Gdecimal), rs("CessPer"))
                    dgvItemMaster.Rows.Add("ComCessQty" & FormatAmt(Val(rs("CompCessQty")), DCSApp.Gdecimal), rs("CompCessQty"))
                Else
                    dgvItemMaster.Rows.Add("CessPer:00", 0)
                    dgvItemMaster.Rows.Add("ComCessQty:00", 0)
                End If
                dgvItemMaster.Rows.Add("AgentCom:" & FormatAmt(Val(rs("agentCommPer")), DCSApp.Gdecimal), rs("agentCommPer"))
                dgvItemMaster.Rows.Add("Coolie:" & FormatAmt(Val(rs("Coolie")), DCSApp.Gdecimal), rs("Coolie"))
                ' The CRATE, PRATE and UnitID rows are hidden by position: rows 9 to 11 with the
                ' Prate row (voucher type 20), rows 8 to 10 without it. Adding or removing a row
                ' above this point changes which rows are hidden.
                Dim hideFrom As Integer = If(MParentVchTypeID = 20, 9, 8)
                ' Without the Prate row the grid has 16 rows, indexes 0 to 15, and indexes 8, 9
                ' and 10 are hidden. With it there are 17 rows, and indexes 9, 10 and 11 are
                ' hidden.
                dgvItemMaster.Rows(hideFrom + 2).Visible = False : dgvItemMaster.Rows(hideFrom + 1).Visible = False : dgvItemMaster.Rows(hideFrom).Visible = False

                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Same steps as RefilDGVItem, but it writes to dgvItemMasterRaw and lblQOHRaw. Unlike that
    ''' function, it returns True whenever nothing throws, even when no stock row matched and the
    ''' grid was left empty. It returns False only after the catch block shows the exception
    ''' message.
    ''' </summary>
    Private Function RefilDGVItemRaw(Itemstockid As Integer) As Boolean
        Try


            Dim tmpMRP As Double = 0
            Dim tmpTaxPer As Double = 0
            Dim BatchUnique As Long = 1000

            lblQOHRaw.BackColor = tlbgrid.BackColor
            lblQOHRaw.Text = 0
            ' The same shared recordset rs is reused here. Calling this after RefilDGVItem with a
            ' non-positive id would read the item already loaded for the other grid.
            If Itemstockid > 0 Then rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
            dgvItemMasterRaw.Rows.Clear()
            Dim mytmpCon As New sqlControl
            If Not rs.eof Then

                dgvItemMasterRaw.Rows.Add(rs("ItemName"), rs("ItemName"))
                If Not IsDBNull(rs("ItemQOH")) Then lblQOHRaw.Text = Val(rs("ItemQOH"))
                If Val(lblQOHRaw.Text) < 0 Then lblQOHRaw.BackColor = Color.PaleVioletRed Else lblQOHRaw.BackColor = tlbgrid.BackColor
                dgvItemMasterRaw.Rows.Add(rs("Itemcode"), rs("Itemcode"))
                dgvItemMasterRaw.Rows.Add(rs("BatchUnique"), rs("BatchUnique"))
                If Val(rs("BlnExpiry")) = 1 And IsDate(rs("ExpiryDate")) Then
                    dgvItemMasterRaw.Rows.Add("Expiry" & FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate))
                Else
                    dgvItemMasterRaw.Rows.Add("ExpiryNA", "20-Jun-2025")

                End If
                Dim dblMrp As Double = rs("MRP")
                Select Case MParentVchTypeID

                    Case Is = 20
                        dgvItemMasterRaw.Rows.Add("Prate" & FormatAmt(Val(rs("Prate")), DCSApp.Gdecimal), Val(rs("Prate")))
                    Case Else
                End Select
                dgvItemMasterRaw.Rows.Add("MRP" & FormatAmt(Val(dblMrp), DCSApp.Gdecimal), Val(dblMrp))

                dgvItemMasterRaw.Rows.Add("Unit " & rs("Unit1"), rs("Unit1"))

                Dim GsTTaxPer As Double
                ' Tax handling matches the other grid, and mode 2 again queries dbo.GetTaxPer for
                ' multi-class items. An unknown mode here also resets the shared txtTaxPer box,
                ' which affects both grids.
                If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0 Then
                    dgvItemMasterRaw.Rows.Add("Tax%NA", 0)
                Else
                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 1 Then
                        dgvItemMasterRaw.Rows.Add("Tax%" & FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal), Val(txtTaxPer.Text))
                    ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                        If Val(rs("NoofTaxClass")) > 1 Then
                            Dim mytmpCon1 As New sqlControl
                            mytmpCon1.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs("ItemID"))
                            If mytmpCon1.eof = False Then
                                GsTTaxPer = FormatAmt(Val(Val(mytmpCon1("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                GsTTaxPer = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If
                        Else
                            GsTTaxPer = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                        End If
                        dgvItemMasterRaw.Rows.Add("Tax%" & FormatAmt(Val(GsTTaxPer), DCSApp.Gdecimal), Val(GsTTaxPer))
                    Else
                        dgvItemMasterRaw.Rows.Add("Tax%NA", 0)
                        txtTaxPer.Text = 0
                    End If

                End If

                Select Case mytrans.MParentVchTypeID
                    Case Is = 20
                        dgvItemMasterRaw.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                    Case Else
                        dgvItemMasterRaw.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                End Select
                dgvItemMasterRaw.Rows.Add("CRATE" & FormatAmt(Val(rs("CRate")), DCSApp.Gdecimal), rs("CRate"))
                dgvItemMasterRaw.Rows.Add("PRATE" & FormatAmt(Val(rs("PRate")), DCSApp.Gdecimal), rs("PRate"))
                dgvItemMasterRaw.Rows.Add("UnitID" & FormatAmt(Val(rs("UNITID")), DCSApp.Gdecimal), rs("UNITID"))

                ' As in the other grid, non-GST modes add zero cess rows to keep the trailing row
                ' positions fixed.
                If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                    dgvItemMasterRaw.Rows.Add("CessPer" & FormatAmt(Val(rs("CessPer")), DCSApp.Gdecimal), rs("CessPer"))
                    dgvItemMasterRaw.Rows.Add("ComCessQty" & FormatAmt(Val(rs("CompCessQty")), DCSApp.Gdecimal), rs("CompCessQty"))
                Else
                    dgvItemMasterRaw.Rows.Add("CessPer:00", 0)
                    dgvItemMasterRaw.Rows.Add("ComCessQty:00", 0)
                End If
                dgvItemMasterRaw.Rows.Add("AgentCom:" & FormatAmt(Val(rs("agentCommPer")), DCSApp.Gdecimal), rs("agentCommPer"))
                dgvItemMasterRaw.Rows.Add("Coolie:" & FormatAmt(Val(rs("Coolie")), DCSApp.Gdecimal), rs("Coolie"))
                ' These are the same index rules as the packed grid: the Prate row for voucher
                ' type 20 shifts the three hidden rows down by one.
                Dim hideFrom As Integer = If(MParentVchTypeID = 20, 9, 8)
                dgvItemMasterRaw.Rows(hideFrom + 2).Visible = False : dgvItemMasterRaw.Rows(hideFrom + 1).Visible = False : dgvItemMasterRaw.Rows(hideFrom).Visible = False

            End If
            ' Return sits outside the If block, so an empty result still counts as success for
            ' this function.
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Return False
    End Function

End Class
