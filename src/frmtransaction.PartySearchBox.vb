' Works out approximate profit on the transaction form and handles the party search box.
' CalcProfit goes through the item grid and fills each batch row's cost, sales value and profit
' columns. The cost rate comes from the latest dated average-rate record in the database, or from
' the grid's own cost column when no record exists. It then shows the totals in a timed
' notification. The party box handlers load a party on Enter, open the ledger subwindow on F12,
' open the customer form on F4, and clear the party fields when the box is emptied.
Imports ZensaNo.mdlVoucherType

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    Private Const cRate As Integer = 9

    Private Sub CalcProfit()
        Try
            Dim GrandSalesValue As Double
            Dim GrandCOstValue As Double
            Dim strPrompt As String
            GrandSalesValue = 0
            GrandCOstValue = 0
            With DGVItem
                ' The loop stops one row short of Rows.Count, which leaves out the last grid row
                ' (the blank new-entry row in an editable DataGridView). Rows with no batch number
                ' are skipped and add nothing to the totals.
                For mIndx As Integer = 0 To .Rows.Count - 2
                    If Not DGVItem.Item(eTranGridCols.BatchNo, mIndx).Value Is Nothing Then
                        'Purchase rate (calculated batchwise)
                        Dim BatchUnique As String = DGVItem.Item(eTranGridCols.BatchNo, mIndx).Value.ToString

                        Dim sql As New sqlControl
                        ' Ordering by vchdate descending makes the first row the newest average
                        ' rate dated on or before the voucher date. Single quotes in the batch key
                        ' are doubled so the SQL string literal stays intact.
                        sql.Open("select WACrate from tblStockAvgPerday where vchdate < = '" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' and batchunique =(select top 1 m.batchunique from tblitemstock M where m.Unitid = 0 and m.batchunique ='" & BatchUnique.Replace("'", "''") & "' or m.Unit2Batchunique ='" & BatchUnique.Replace("'", "''") & "' or m.Unit3BatchUnique = '" & BatchUnique.Replace("'", "''") & "' )  and Itemid = " & Val(DGVItem.Item(cItemID, mIndx).Value.ToString).ToString & " order by vchdate desc")
                        If Not sql.eof Then
                            .Item("CostRate", mIndx).Value = Format(Val(sql("WACrate")), DCSApp.GBizAmt)
                        Else
                            ' With no dated average-rate record, the cost rate already in the
                            ' grid's cost-rate column is used.
                            .Item("CostRate", mIndx).Value = Format(Val(DGVItem.Item(eTranGridCols.cCostRate, mIndx).Value.ToString), DCSApp.GBizAmt)
                        End If
                        ' Free quantity counts toward both cost and sales value. For example, cost
                        ' rate 10, QTY 5 and Free 1 give a cost value of 60. A cRate of 12 gives a
                        ' sales value of 72, a profit of 12 and a ProfitPer of 12/60*100 = 20.
                        .Item("CostValue", mIndx).Value = Format(Val(.Item("CostRate", mIndx).Value) * (Val(.Item("QTY", mIndx).Value) + Val(.Item("Free", mIndx).Value)), DCSApp.GBizAmt)
                        .Item("SalesValue", mIndx).Value = Format(Val(.Item("cRate", mIndx).Value) * (Val(.Item("QTY", mIndx).Value) + Val(.Item("Free", mIndx).Value)), DCSApp.GBizAmt)
                        .Item("ProfitAmt", mIndx).Value = Format(Val(.Item("SalesValue", mIndx).Value) - Val(.Item("CostValue", mIndx).Value), DCSApp.GBizAmt)
                        ' The division is done in Double, so a zero cost value gives Infinity or
                        ' NaN here rather than raising an exception.
                        .Item("ProfitPer", mIndx).Value = Format(Val((Val(.Item("ProfitAmt", mIndx).Value) / Val(.Item("CostValue", mIndx).Value)) * 100), DCSApp.GBizAmt)
                        GrandSalesValue += Val(.Item("SalesValue", mIndx).Value)
                        GrandCOstValue += Val(.Item("CostValue", mIndx).Value)
                    End If
                Next

                ' The grand totals are built the same way as the row figures. The notification
                ' stays up for 20000 milliseconds.
                strPrompt = "SalesValue : " & Format(Val(GrandSalesValue), DCSApp.GBizAmt) & ControlChars.NewLine
                strPrompt = strPrompt & "CostValue : " & Format(Val(GrandCOstValue), DCSApp.GBizAmt) & ControlChars.NewLine
                strPrompt = strPrompt & "Profit    : " & Format(Val(GrandSalesValue - GrandCOstValue), DCSApp.GBizAmt) & ControlChars.NewLine
                strPrompt = strPrompt & "Profit%   : " & Format(Val((GrandSalesValue - GrandCOstValue) / GrandCOstValue * 100), DCSApp.GBizAmt)
                NotifyIcon("Approximate profitability", strPrompt, 20000)
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub frmtransaction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The form is centred in the MDI parent's client area and raised 30 pixels. For
            ' example, a client width of 1000 and a form width of 800 give x = 100.
            Dim x As Single = ((frmMDIParent.ClientSize.Width - Me.Width) / 2)
            Dim y As Single = ((frmMDIParent.ClientSize.Height - Me.Height) / 2) - 30
            Me.SetBounds(x, y, Me.Width, Me.Height)
            Me.Icon = frmMDIParent.Icon
            Dim WinSet As New WindowStyles
            WinSet.GridDefaultsStyle2(DGVBillSearch)

            Dim lang As mylanguage = New mylanguage
            ' A language-setting failure is reported in its own handler, so the rest of the load
            ' still runs.
            Try
                lang.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try


            ' The flag is set just before it is tested, so the second screen is always opened on
            ' load.
            mytrans.blnShowSecondScreen = True
            If mytrans.blnShowSecondScreen Then
                ShowSecondScreen("OPEN")
            End If
            OpenClosePOledisplay(True)
            hideallpanels()

        Catch ex As Exception
            MsgBox(ex.Message & " Form Load ", MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Private Sub txtpartySearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartySearch.GotFocus
        mdlMain.textboxgotfocus(txtpartySearch)
    End Sub

    Public Sub txtpartySearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpartySearch.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' If FillParty returns True, focus moves to the item search box. Otherwise the
                ' mobile number box gets focus when it is enabled and visible. Focus failures are
                ' ignored.
                If FillParty(txtpartySearch.Text.ToString, "") = True Then
                    txtSearch.Focus()
                Else
                    If txtMobileNo.Enabled And txtMobileNo.Visible Then
                        Try
                            txtMobileNo.Focus()
                        Catch ex As Exception

                        End Try

                    Else
                        Try
                            txtSearch.Focus()
                        Catch ex As Exception

                        End Try
                    End If
                End If
                ' Enter ends handling here, so the F12 and F4 checks run only for other keys.
                Exit Sub
            End If
            If e.KeyCode = Keys.F12 Then
                frmsubWindowLedger.Show()
                Dim cusid As Integer
                Dim debitships As String
                Dim ss As String
                With frmsubWindowLedger
                    .txtSearch.Text = ""
                    .MdiParent = frmMDIParent

                    cusid = Val(txtpartyName.Tag)

                    ' Passing this text box and this form lets the subwindow know where its
                    ' selection is meant to go.
                    .CONTROLPASSED = txtpartySearch
                    .formpassed = Me
                End With

                ' Sales-side voucher types look up customers and purchase-side types look up
                ' suppliers. For any other type, ss stays Nothing when it is passed to
                ' SetFormType.
                Select Case MParentVchTypeID.ToString

                    Case VchType.SalesOrder, VchType.SalesChallan, VchType.Sales, eVoucherType.CREDITNOTE

                        ss = "CUSTOMER"

                    Case eVoucherType.PurchaseOrder, eDefVocID.Purchase, VchType.Debit, VchType.CREDITNOTEOUTSTANDING, eVoucherType.DEBITNOTE

                        ss = "SUPPLIER"

                End Select
                debitships = mytrans.DebitGroupIDs
                frmsubWindowLedger.SetFormType("", ss, 0, debitships)
                frmsubWindowLedger.Focus()
                frmsubWindowLedger.txtSearch.Focus()
            End If
            ' F4 works only once a party id greater than zero is stored in txtpartyName.Tag. It
            ' opens the Customer form as a dialog for that id. Exceptions from the call are
            ' ignored.
            If e.KeyCode = Keys.F4 And Val(txtpartyName.Tag) > 0 Then
                Try
                    Dim formname As String = "Customer"
                    Dim blnShowasdialog As Boolean = True
                    Dim lngVID As Long = Val(txtpartyName.Tag)
                    Dim blnShowDeleted As Boolean = False
                    Dim lngsourceVoucherTypeID As Long = 0
                    Dim lngdetailsid As Long = 0
                    Dim blnautoshow As Boolean = False
                    Dim blnmakemdichild As Boolean = False
                    Dim NewMDI As Boolean = False
                    Dim strvoucherIDs As String = ""
                    If mdlMain.LoadForm(formname, blnShowasdialog, lngVID, blnShowDeleted, lngsourceVoucherTypeID, lngdetailsid, blnautoshow, blnmakemdichild, Nothing, NewMDI, Nothing, strvoucherIDs) = False Then
                        MsgBox("Could not open window")
                    End If
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub txtpartySearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartySearch.LostFocus
        mdlMain.textboxlostfocus(txtpartySearch)
    End Sub

    Private Sub txtpartySearch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartySearch.MouseHover
        ' The tooltip text is set again on every hover over the box.
        ToolTip1.SetToolTip(txtpartySearch, "Search on PartyCode,MobileNo,Tax RegnNo Press Down arrow to load party , click F12 to search party using Subwindow")
    End Sub

    Private Sub txtpartySearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartySearch.TextChanged
        Try
            ' Clearing the search box clears the shown party details and sets txtpartyName.Tag
            ' back to 101, the party of a new voucher.
            If txtpartySearch.Text.Length = 0 Then
                txtpartyName.Tag = 101
                txtGSTNo.Text = ""
                txtpartyName.Text = ""
                txtMobileNo.Text = ""
                txtpartyAddress.Text = ""
                txtEmail.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

End Class
