' Handles the touch entry form's setup and its price-list and payment-mode controls. On load, the
' form takes its colours from the saved settings and sets fonts for the keypad, grids and labels.
' It then opens the pole display and the second screen and adds tooltips. When the user picks a
' price list, each grid row's rate is reloaded from its stock record and the totals are
' recalculated. FormatSQL builds a SQL expression for formatting a numeric column. SetMOPToButton
' keeps the payment-mode combo and its four toggle buttons showing the same choice.
Imports System.Data.SqlClient
Imports ZensaNo.mdlVouchertype
Imports DCSCustomControls
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    Private Sub frmTouchEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors in the load steps are reported in a message. A failure partway leaves the later
        ' fonts, the second screen and the tooltips unset.
        Try
            ' The form uses the main parent window's icon, so both show the same one.
            Me.Icon = frmMDIParent.Icon

            Dim mywin As New WindowStyles
            ' Applies the shared window colour scheme to the form and to TableLayoutPanel4 before
            ' the next lines set individual colours.
            mywin.changewindowColor(Me, Me.TableLayoutPanel4)

            ' The item grid area uses a darker shade of the saved background colour. The panels
            ' below use the saved contrast colour.
            tlbgrid.BackColor = mdlMain.getdarkColor(My.Settings.MyBGColor)
            TableLayoutPanel4.BackColor = My.Settings.MyContrastColor
            tbpInvoice.BackColor = My.Settings.MyContrastColor
            tbpcalculation.BackColor = My.Settings.MyContrastColor

            ' The payment-mode, price-list and staff combos use a fixed 12-point bold font rather
            ' than the saved font size. Only the saved font name is used.
            cmbMOP.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(12), FontStyle.Bold)
            cmbPriceList.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(12), FontStyle.Bold)
            cmbStaff.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(12), FontStyle.Bold)

            ' This inner Try is for the keypad buttons only. If a keypad step fails, its message
            ' is shown and the rest of the load carries on.
            Try
                One.TextAlign = ContentAlignment.MiddleCenter
                One.BackColor = Color.MintCream

                two.TextAlign = ContentAlignment.MiddleCenter
                Three.TextAlign = ContentAlignment.MiddleCenter
                Four.TextAlign = ContentAlignment.MiddleCenter
                Five.TextAlign = ContentAlignment.MiddleCenter
                Six.TextAlign = ContentAlignment.MiddleCenter
                Seven.TextAlign = ContentAlignment.MiddleCenter
                Eight.TextAlign = ContentAlignment.MiddleCenter
                Nine.TextAlign = ContentAlignment.MiddleCenter
                Zero.TextAlign = ContentAlignment.MiddleCenter
                dot.TextAlign = ContentAlignment.MiddleCenter
                btnEnter.TextAlign = ContentAlignment.MiddleCenter
                Clear.TextAlign = ContentAlignment.MiddleCenter
                BackSpace.TextAlign = ContentAlignment.MiddleCenter

                two.BackColor = Color.MintCream
                Three.BackColor = Color.MintCream
                Four.BackColor = Color.MintCream
                Five.BackColor = Color.MintCream
                Six.BackColor = Color.MintCream
                Seven.BackColor = Color.MintCream
                Eight.BackColor = Color.MintCream
                Nine.BackColor = Color.MintCream
                Zero.BackColor = Color.MintCream
                dot.BackColor = Color.MintCream


                ' Keypad digits, dot and Enter are drawn 8 points larger than the saved font size.
                ' For example, a FontSize of 10 gives 18-point text. Clear and BackSpace keep
                ' their designer font and colour.
                One.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                two.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                Three.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                Four.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                Five.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                Six.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                Seven.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                Eight.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                Nine.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                Zero.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                dot.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
                btnEnter.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 8), FontStyle.Regular)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try


            ' In touch-screen mode, both grids use 16-point text and rows at least 50 pixels high,
            ' which makes rows easier to tap.
            If DCSApp.blnTouchScreen Then
                dgvItem.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
                dgvItem.RowTemplate.MinimumHeight = 50

                dgvSubMenu.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
                dgvSubMenu.RowTemplate.MinimumHeight = 50
            End If

            lblBalance.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(cIGST), FontStyle.Bold)
            lblReturnAmount.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(cIGST), FontStyle.Bold)
            ' The balance-after-return label uses a fixed 14-point size, while the two labels
            ' above take their size from cIGST.
            lblBalanceAfterReturn.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(14), FontStyle.Bold)

            lblBalance.TextAlign = ContentAlignment.MiddleLeft


            ' The net amount box is styled as a high-contrast readout. The price-list handler also
            ' reads its value to tell whether a sale is under way.
            txtNetAmount.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(12), FontStyle.Bold)
            txtNetAmount.TextAlign = ContentAlignment.MiddleCenter
            txtNetAmount.BackColor = Color.Black
            txtNetAmount.ForeColor = Color.Turquoise


            ' Called with True during load, before the second screen is opened.
            OpenClosePOledisplay(True)

            ' The flag is set just before it is tested, so the second screen is opened with "OPEN"
            ' on every load.
            mytrans.blnShowSecondScreen = True

            If mytrans.blnShowSecondScreen Then
                ShowSecondScreen("OPEN")
            End If

            Dim tlp1 As New ToolTip


            ' Tooltips stay up for 5000 ms and appear after 1000 ms of hovering. Moving to another
            ' control shows its tip after 5 ms. ShowAlways lets tips appear even when the form is
            ' not the active window.
            tlp1.AutoPopDelay = 5000
            tlp1.InitialDelay = 1000
            tlp1.ReshowDelay = 5
            tlp1.ShowAlways = True

            tlp1.IsBalloon = True
            ' Set up the ToolTip text for the Object.
            tlp1.BackColor = Color.MediumTurquoise
            tlp1.SetToolTip(txtSearch, "TYpe here to search Itemcode/batch, press down arrow to get item list")
            tlp1.SetToolTip(txtpartySearch, "Enter Party Code and hit Enter Key to search. ")
            tlp1.SetToolTip(txtpartySearch, "Enter Mobile Number and hit Enter Key to search. ")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reprices the rows already in the grid when the user chooses another price list. With On
    ''' Error Resume Next, a failing statement is skipped and the next one runs. A bad row therefore
    ''' does not stop the rest of the loop or the final recalculation.
    ''' </summary>
    Private Sub cmbPriceList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPriceList.SelectedIndexChanged
        On Error Resume Next
        'Chk If Auto Change Rate Settings is true then do rest
        If mytrans.BLNAUTOCHANGERATEONPRICELIST = False Then Exit Sub

        ' The handler only acts when the combo has focus. A SelectedIndex change made from code
        ' while another control has focus does not reprice the grid.
        If Me.ActiveControl.Name <> cmbPriceList.Name Then Exit Sub


        ' Val turns an empty or non-numeric net amount into 0, so in that case repricing goes
        ' ahead.
        If Val(txtNetAmount.Text) > 0 Then
            NotifyasBaloon("Price list change", "You are in the middle of a transaction. Please add the item to grid and try again ")
            ' prevent the erase of previous rates 

            Exit Sub
        End If

        Dim rs As sqlControl = New sqlControl
        Dim ItemStockID As Integer

        ' Walks every grid row by index. A grid with no rows skips straight to the recalculation.
        For i As Integer = 0 To dgvItem.RowCount - 1
            'ITEMSTOCKID
            ItemStockID = Val(dgvItem.Item(CItemCode, i).Tag)
            If ItemStockID > 0 Then
                ' Reads the five sale rates, purchase rate and batch mode for this stock row,
                ' joined to its item master.
                rs.Open("Select Srate1,Srate2,Srate3,Srate4,Srate5,pRATE,batchmode,ItemStockID from tblItemstock,TBLitemmaster where tblItemstock.itemID=TBLitemmaster.itemID and ItemStockID=" & Val(ItemStockID))
                Do While Not rs.eof


                    ' Only the voucher types in the first Case are repriced. The production, GRN,
                    ' DCIN and JV types reach empty branches and keep their current rates.
                    Select Case MParentVchTypeID
                        Case ZensaNo.eTranType.TaxInvoice, eTranType.CustomerOrder, eTranType.ReceiptNote, eTranType.IssueNote, eTranType.RICB, eTranType.PRDCI, eTranType.PRDCR, eTranType.IMPOS, eTranType.DECOS, eTranType.PURREQ, eTranType.SalesReturns, eTranType.ReceiptNoteForInspection, eTranType.PurchaseSlip, eTranType.WorkOrder
                            ' BoardRate single-barcode items take their rates from the newest
                            ' vwboardratenew row for the batch with CCId 1, ordered by invdate and
                            ' then invid. If no such row exists, the stock row's own rates are read.
                            If rs("batchmode") = "BoardRate Product Single Barcode" Then
                                Dim rss As New sqlControl
                                ' Each rate comes from the newest board-rate row for the batch,
                                ' and the stock row's own rate is used if none exists. The extra
                                ' filters require an active item whose batch mode starts with
                                ' "BoardRate Product". If an item fails them, rss is empty and the
                                ' rate stays unchanged.
                                rss.Open(" Select tblitemmaster.ItemID,ItemCode,ItemName, tblItemStock.BATCHUNIQUE,PluNo as UPAC , isnull((Select top 1 mrp " &
                                                        "from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),0) as MRP, " &
                                                        "isnull( (Select top 1 Srate1 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.Srate1) as SRATE1, " &
                                                        " isnull((Select top 1 Srate2 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.Srate2) as SRATE2, " &
                                                        "  isnull((Select top 1 Srate3 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE   and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.Srate3) as SRATE3, " &
                                                        " isnull((Select top 1 SRATE4 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.Srate4) as SRATE4, " &
                                                        " isnull((Select top 1 SRATE5 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc),tblItemStock.Srate5) as SRATE5 " &
                                                        "from tblitemmaster inner join tblitemstock on tblitemstock.ItemId =tblitemmaster.ItemId  where tblitemmaster.ActiveStatus = 1 " &
                                                        " and tblItemMaster.BatchMode like 'BoardRate Product%' AND tblItemStock.ItemStockID = " & ItemStockID)
                                If Not rss.eof Then
                                    ' The selected item's ItemData number, 1 to 5, picks the
                                    ' column. For example, a value of 3 writes Srate3, formatted
                                    ' with the business amount format. Any other value leaves the
                                    ' rate unchanged.
                                    Select Case cmbPriceList.ItemData(cmbPriceList.SelectedIndex).ToString
                                        Case 1
                                            dgvItem.Item(cRate, i).Value = Format(Val(rss("Srate1")), DCSApp.GBizAmt)
                                        Case 2
                                            dgvItem.Item(cRate, i).Value = Format(Val(rss("Srate2")), DCSApp.GBizAmt)
                                        Case 3
                                            dgvItem.Item(cRate, i).Value = Format(Val(rss("Srate3")), DCSApp.GBizAmt)
                                        Case 4
                                            dgvItem.Item(cRate, i).Value = Format(Val(rss("Srate4")), DCSApp.GBizAmt)
                                        Case 5
                                            dgvItem.Item(cRate, i).Value = Format(Val(rss("Srate5")), DCSApp.GBizAmt)
                                    End Select
                                End If

                            Else
                                ' Same 1-to-5 choice as above, but reading from the stock row
                                ' already open in rs.
                                Select Case cmbPriceList.ItemData(cmbPriceList.SelectedIndex).ToString
                                    Case 1
                                        dgvItem.Item(cRate, i).Value = Format(Val(rs("Srate1")), DCSApp.GBizAmt)
                                    Case 2
                                        dgvItem.Item(cRate, i).Value = Format(Val(rs("Srate2")), DCSApp.GBizAmt)
                                    Case 3
                                        dgvItem.Item(cRate, i).Value = Format(Val(rs("Srate3")), DCSApp.GBizAmt)
                                    Case 4
                                        dgvItem.Item(cRate, i).Value = Format(Val(rs("Srate4")), DCSApp.GBizAmt)
                                    Case 5
                                        dgvItem.Item(cRate, i).Value = Format(Val(rs("Srate5")), DCSApp.GBizAmt)
                                End Select
                            End If

                        Case eTranType.PRDISSUE

                        Case eTranType.PRDRECD

                        Case eTranType.PRDVAR, eTranType.GRN


                        Case eTranType.DCIN, eTranType.JVISSUE, eTranType.JVRECD

                    End Select
                    ' Moves to the next stock row. Without this step the loop would not reach the
                    ' end of the result.
                    rs.MoveNext()
                Loop
            End If
        Next


        ' Called once after every row has been handled. It runs whether or not any rate actually
        ' changed.
        CALCTOTAL()

    End Sub

    ''' <summary>
    ''' Returns a SQL CASE expression as text for use inside a query. Zero becomes NULL, and any
    ''' other value is converted to decimal(20, d), where d is DCSApp.Gdecimal. For example, "Qty"
    ''' with Gdecimal 2 gives " case Qty when 0.0 then null else convert(decimal(20,2), Qty) end".
    ''' No return type is declared, so the string comes back as Object.
    ''' </summary>
    Public Function FormatSQL(ByVal StrField As String)
        Dim msql As String
        Dim decimal1 As Integer
        decimal1 = DCSApp.Gdecimal
        msql = " case " & StrField & " when 0.0 then null else  convert(decimal(20," & decimal1 & "), " & StrField & ") end"
        FormatSQL = msql
    End Function


    ''' <summary>
    ''' Shows one payment mode on both the cmbMOP combo and the four toggle buttons. All four
    ''' buttons are cleared first, so at most one stays checked.
    ''' </summary>
    Private Sub SetMOPToButton(ByVal MOP As String)
        With optCounter
            .Checked = False
            .FlatAppearance.BorderSize = 0
            ' Checked buttons show a light green background. Unchecked buttons have no border.
            .FlatAppearance.CheckedBackColor = Color.LightGreen
            .FlatAppearance.BorderColor = Color.LightBlue

        End With
        With optCash

            .Checked = False
            .FlatAppearance.BorderSize = 0
            .FlatAppearance.CheckedBackColor = Color.LightGreen
            .FlatAppearance.BorderColor = Color.LightBlue
        End With
        With optMixed
            .Checked = False
            .FlatAppearance.BorderSize = 0
            .FlatAppearance.CheckedBackColor = Color.LightGreen
            .FlatAppearance.BorderColor = Color.LightBlue
        End With
        With OptCredit
            .Checked = False
            .FlatAppearance.BorderSize = 0
            .FlatAppearance.CheckedBackColor = Color.LightGreen
            .FlatAppearance.BorderColor = Color.LightBlue
        End With


        ' The match ignores case: "cash" and "Cash" both select CASH. A value that matches no case
        ' leaves all four buttons unchecked and cmbMOP as it was. A null MOP throws on ToUpper.
        Select Case MOP.ToUpper
            Case "CASH"
                ' The combo order is CASH 0, CREDIT 1, MIXED 2, COUNTER 3, which differs from the
                ' order of the Case branches.
                cmbMOP.SelectedIndex = 0
                With optCash
                    .Checked = True
                    ' A 5-pixel border marks the chosen button, compared with 0 on the cleared
                    ' ones.
                    .FlatAppearance.BorderSize = 5
                    .FlatAppearance.BorderColor = Color.LightBlue
                End With


            Case "MIXED"
                cmbMOP.SelectedIndex = 2
                With optMixed
                    .Checked = True
                    .FlatAppearance.BorderSize = 5
                    .FlatAppearance.BorderColor = Color.LightBlue
                End With


            Case "COUNTER"
                cmbMOP.SelectedIndex = 3
                With optCounter
                    .Checked = True
                    .FlatAppearance.BorderSize = 5
                    .FlatAppearance.BorderColor = Color.LightBlue
                End With


            Case "CREDIT"
                cmbMOP.SelectedIndex = 1

                With OptCredit
                    .Checked = True
                    .FlatAppearance.BorderSize = 5
                    .FlatAppearance.BorderColor = Color.LightBlue
                End With


        End Select


    End Sub


End Class
