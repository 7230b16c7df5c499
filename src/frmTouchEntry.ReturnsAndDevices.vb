' Links a sales return to the current voucher, drives a customer pole display and a weighing
' machine over serial ports, checks gift voucher numbers and positions helper panels. To link a
' return, the user first looks up an invoice number, which stores the invoice ID in
' lblReturnDetails.Tag. btnSearchreturn then opens a second frmTouchEntry modally and exchanges
' values with it through mdlMain.myMIgrationdata, resetting those values afterwards. Weighing
' readings arrive on SerialPort2's background event, are queued in Q under a lock, and are moved
' into the quantity box by Timer1 on the UI thread. The pole display port must be opened through
' OpenClosePOledisplay before WriteToPoleDisplay will write anything, because the writer checks
' IsOpen.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.Path
Imports System.IO.Ports
Imports PdfSharp
Imports System.Web
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form


    Dim osk As String = "C:\Windows\System32\osk.exe"
    Private LogFileName As String = "SalesTouchEntryLog.txt"
    Private Items As New List(Of mdlMain.ItemDetails)
    ''' <summary>
    ''' Shared between SerialPort2_DataReceived, which runs on a serial worker thread, and
    ''' Timer1_Tick on the UI thread; both touch it only inside SyncLock Q.
    ''' </summary>
    Public Q As New Queue(Of String)
    Dim rv As New frmReportViewer
    Dim rd As New frmReportDesigner
    Dim PD As New frmPrintDesigner
    Dim Wp As New frmWindowsPrintDesigner
    Dim rsHold As New sqlControl
    Dim StrMastertableName As String = ""
    Dim StrDetailTableName As String = ""
    Friend mConvertionTYpe As String = ""
    Dim bsdata As New sqlControl
    Dim BlnHeldBillForSave As Boolean = False
    Dim DblRate As Double = 0.0
    Dim DblRateAfterRDiscount As Double = 0.0
    Dim DblRateExclusive As Double = 0.0
    Dim dblQty As Double = 0.0
    Dim dblGrossValue As Double = 0.0
    Dim dblGrossValueAfterRateDiscount As Double = 0.0
    Dim dblGrossValueExclusive As Double = 0.0
    Dim dbltaxableValueAfterItemDiscount As Double = 0.0
    Dim dbltaxAmount As Double = 0.0
    Dim dblInetamount As Double = 0.0
    Dim dblTaxPer As Double = 0.0
    Dim dblItemDiscper As Double = 0.0
    Dim rs As New sqlControl
    Dim mIntHold As Integer = 0
    Dim mintcancel As Integer = 0
    Dim mledgerID As Integer = 0
    Dim mMaxID As Long = 0
    Dim mBlnStockinsert As Boolean = False
    Dim mholdOrCancel As String = ""
    Dim mblnBackGroundWorkCompleted As Boolean = False
    Dim PrintForm As New Form
    Dim btn1 As New DataGridViewTextBoxColumn
    Dim btn2 As New DataGridViewTextBoxColumn
    Dim btn3 As New DataGridViewTextBoxColumn
    Dim btn4 As New DataGridViewTextBoxColumn
    Dim btn5 As New DataGridViewTextBoxColumn
    Dim dgv As New clsCalculationGrid

    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Any focus that lands on the batch code button, for example by tabbing, is sent straight back
    ''' to the item search box.
    ''' </summary>
    Private Sub btnBatchCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatchCode.GotFocus

        txtsearch.Focus()

    End Sub


    ''' <summary>
    ''' Each MouseHover handler below shows a ToolTip1 hint anchored to its own button.
    ''' </summary>
    Private Sub btnBatchCode_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatchCode.MouseHover
        ToolTip1.Show("Click here to edit the BatchCode of the selected item", btnBatchCode)
    End Sub


    Private Sub btnOSK_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOSK.MouseHover
        ToolTip1.Show("Click here to open the on screen keyboard", btnOSK)
    End Sub

    Private Sub btnOffer_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffer.MouseHover
        ToolTip1.Show("Click here to show the available offers of the customer", btnOffer)

    End Sub

    Private Sub btnConvert_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.MouseHover
        ToolTip1.Show("Convert other vouchers such as Order,Estimate,Quotation into Sales", btnConvert)
    End Sub

    Private Sub btnsettings_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsettings.MouseHover
        ToolTip1.Show("Click here to open the settings of the Voucher", btnsettings)
    End Sub

    Private Sub btnCancel_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.MouseHover
        ToolTip1.Show("Click here to cancel the Voucher", btnCancel)
    End Sub

    Private Sub btnRefresh_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.MouseHover
        ToolTip1.Show("Click here to refresh the window", btnRefresh)
    End Sub

    Private Sub btnMyreport_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMyreport.MouseHover
        ToolTip1.Show("Click here to close the counter", btnMyreport)
    End Sub

    Private Sub btnprintSettings_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprintSettings.MouseHover
        ToolTip1.Show("Click here to open the print settings", btnprintSettings)
    End Sub

    Private Sub btnCloseParty_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseParty.MouseHover
        ToolTip1.Show("Click here to close party details", btnCloseParty)
    End Sub



    ''' <summary>
    ''' Centres the return search panel on the form at 40% of the form's width; for a
    ''' 1000-pixel-wide form it is 400 wide with Left 300. The cursor is reset in both paths so an
    ''' exception cannot leave the wait cursor stuck.
    ''' </summary>
    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            panelSearchReturn.Show()
            panelSearchReturn.Visible = True
            panelSearchReturn.BringToFront()
            panelSearchReturn.BackColor = My.Settings.MyContrastColor
            panelSearchReturn.Top = ((Me.Height - panelSearchReturn.Height) / 2)
            panelSearchReturn.Width = Me.Width * 0.4
            panelSearchReturn.Left = (Me.Width - panelSearchReturn.Width) / 2

            txtSearchReturn.Focus()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btnReturn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.MouseHover
        ToolTip1.Show("To link return voucher with this Voucher", btnReturn)
    End Sub
    ''' <summary>
    ''' Does nothing until a lookup has found an invoice, because txtSearchReturn_TButtonClick sets
    ''' the Tag to the invoice ID on a match and to 0 otherwise.
    ''' </summary>
    Private Sub btnSearchreturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchreturn.Click
        If Val(lblReturnDetails.Tag) > 0 Then
            Dim FS As New frmTouchEntry
            If MblnBlnOpenIndividual Then
                ' MblnBlnOpenIndividual decides whether the return form runs as its own window or
                ' is first docked full size inside the parent.
                FS.SetWindow(mytrans.returnvchtypeID, True)
            Else
                DockChildForm(FS, "full")
                FS.SetWindow(mytrans.returnvchtypeID, False)

            End If
            ' The new form is loaded with the return voucher type, and ProcessConversion then
            ' fills it from the original sale identified by the stored invoice ID.
            FS.LoadWindow("SalesWindow", False, 0, "", False, mytrans.returnvchtypeID, 3, 0, False)
            FS.ProcessConversion("SALES", Val(lblReturnDetails.Tag))
            FS.frmPassedForm = Me
            ' Shared module state passes the original invoice to the child form. The return number
            ' is cleared beforehand, so whatever is read after the dialog closes is what the child
            ' set during this run, or empty.
            mdlMain.myMIgrationdata.OriginalSalesVchID = Val(lblReturnDetails.Tag)
            mdlMain.myMIgrationdata.OriginalSalesNo = Val(lblReturnDetails.Text)
            mdlMain.myMIgrationdata.SalesReturnVchNo = ""
            FS.cmbMOP.SelectedIndex = 0
            ' A form that is still visible or is an MDI child cannot be shown modally, so it is
            ' hidden and detached from its MDI parent before ShowDialog.
            FS.Visible = True
            FS.Focus()
            FS.Hide()
            FS.MdiParent = Nothing
            FS.ShowDialog()

            ' Runs only after the modal return form closes. Setting lblReturnAmount fires its
            ' TextChanged handler, which recolours btnReturn, and CALCTOTAL then recomputes the
            ' bill with the return included.
            lblReturnBillDetails.Text = mdlMain.myMIgrationdata.SalesReturnVchNo
            lblReturnBillDetails.Tag = mdlMain.myMIgrationdata.SalesReturnVchID
            lblReturnAmount.Text = mdlMain.myMIgrationdata.SalesReturnAmount
            panelSearchReturn.Visible = False
            CALCTOTAL()
            txtsearch.Focus()
            ' The shared migration values are reset so the next conversion does not pick up this
            ' return.
            mdlMain.myMIgrationdata.OriginalSalesVchID = 0
            mdlMain.myMIgrationdata.OriginalSalesNo = 0
            mdlMain.myMIgrationdata.SalesReturnVchNo = 0
            mdlMain.myMIgrationdata.SalesReturnVchID = 0

        End If

    End Sub

    ''' <summary>
    ''' Enter in the return search box runs the same lookup as its button.
    ''' </summary>
    Private Sub txtSearchReturn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsearchreturn.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSearchReturn_TButtonClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtSearchReturn_TButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchReturn.TButtonClick
        Dim myData As New sqlControl
        ' Matches the invoice number exactly. Single quotes are doubled so a quote in the typed
        ' text stays inside the SQL string literal.
        myData.Open("SELECT   InvID,InvNo, InvDate, Party, MobileNo, Email, BillAmt, QtyTotal FROM  dbo.tblSales  where INVNO='" & txtSearchReturn.Text.Replace("'", "''") & "'")
        If Not myData.eof Then
            ' Builds a multi-line summary with the date as dd/MMM/yyyy and BillAmt to two
            ' decimals; the Tag keeps InvID for btnSearchreturn.
            lblReturnDetails.Text = ("Inv No :  " & myData("INvNo") & vbCrLf) + ("InvDate:  " & Format(CDate(myData("InvDate")), "dd/MMM/yyyy") & vbCrLf) + ("Party:  " & myData("party") & vbCrLf) + ("Mobile No:  " & myData("MobileNo") & vbCrLf) + ("Email:  " & myData("Email") & vbCrLf) + ("BillAmt:  " & Format(Val(myData("BillAmt")), "#0.00") & vbCrLf) + ("QtyTotal:  " & myData("QtyTotal"))
            lblReturnDetails.Tag = myData("INvID")
        Else
            lblReturnDetails.Text = ""
            lblReturnDetails.Tag = 0
        End If
    End Sub

    ''' <summary>
    ''' Clearing the box also clears the found invoice, so an earlier match cannot be linked by
    ''' mistake.
    ''' </summary>
    Private Sub txtSearchReturn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsearchreturn.TextChanged
        If txtSearchReturn.Text = "" Then
            lblReturnDetails.Text = ""
            lblReturnDetails.Tag = 0
        End If
    End Sub

    Private Sub btnCloseReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseReturn.Click
        ' The panel is only pushed behind other controls, not hidden; btnReturn_Click brings it to
        ' the front again.
        panelSearchReturn.SendToBack()
    End Sub

    Private Sub lblBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBalance.Click

    End Sub

    Private Sub lblReturnAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReturnAmount.Click

    End Sub

    ''' <summary>
    ''' Highlights the return button while a positive return amount is linked; Val treats empty or
    ''' non-numeric text as 0.
    ''' </summary>
    Private Sub lblReturnAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReturnAmount.TextChanged
        If Val(lblReturnAmount.Text) > 0 Then
            btnReturn.BackColor = Color.MediumAquamarine
        Else
            btnReturn.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub btngrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngrid.Click
        Try

            frmGrid.Show()
            frmGrid.showgrid(dgvItem)
            frmGrid.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Unless the parent voucher type is 1 or equals ctaxPer, this clears the shared enable flag on
    ''' mytrans. Later calls, and OpenClosePOledisplay, then skip the device as well.
    ''' </summary>
    Private Sub WriteToPoleDisplay(ByVal MattertodisplayonFirstline As String, ByVal MattertodisplayonSecondline As String)

        Try

            If (mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = ctaxPer) Then
            Else
                mytrans.PD_BlnPoleDisplayEnabled = False
            End If


            If mytrans.PD_BlnPoleDisplayEnabled = True Then
                If SerialPort1.IsOpen Then
                    ' Writes one line of spaces before the padded two-line text. Errors are
                    ' swallowed so a failing display never interrupts billing.
                    SerialPort1.WriteLine(Space(mytrans.PD_CharacterWidth))
                    Dim Status As String = FillTextForPOleDisplay(MattertodisplayonFirstline, MattertodisplayonSecondline)
                    SerialPort1.Write(Status)

                End If
            End If



        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each text is cut with myleft to PD_CharacterWidth and right-aligned by leading spaces equal
    ''' to the width minus its remaining length. At width 20, "TOTAL" gets 15 spaces, so the result
    ''' is 40 characters filling two 20-character lines. On an exception the function returns
    ''' Nothing.
    ''' </summary>
    Private Function FillTextForPOleDisplay(ByVal FirstText As String, ByVal SecondText As String)
        Try
            Dim MStrtoDisplay As String = ""

            FirstText = myleft(FirstText, mytrans.PD_CharacterWidth)
            SecondText = myleft(SecondText, mytrans.PD_CharacterWidth)
            Dim IntSubMattercount As Integer = mytrans.PD_CharacterWidth

            MStrtoDisplay = MStrtoDisplay + Space(IntSubMattercount - Len(FirstText)) + _
            myleft(FirstText, mytrans.PD_CharacterWidth) + Space(IntSubMattercount - Len(SecondText)) + _
            myleft(SecondText, mytrans.PD_CharacterWidth)
            Return MStrtoDisplay

        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Opening applies the port name, data bits and stop bits from mytrans with no parity. It
    ''' blanks both lines, then shows the test message and a fixed second line. Closing writes a
    ''' fixed message before closing and disposing the port. Errors are reported as a tray
    ''' notification instead of being raised.
    ''' </summary>
    Private Sub OpenClosePOledisplay(ByVal BlnOpen As Boolean)

        Try
            If mytrans.PD_BlnPoleDisplayEnabled = True Then
                If BlnOpen = True Then
                    SerialPort1.PortName = mytrans.PD_Port
                    SerialPort1.Parity = Parity.None
                    SerialPort1.DataBits = mytrans.PD_DataBit
                    SerialPort1.StopBits = mytrans.PD_BitStop

                    SerialPort1.Open()

                    SerialPort1.Write(Space(mytrans.PD_CharacterWidth * 2))
                    Dim Status As String = FillTextForPOleDisplay(mytrans.PD_TestMessage, "ZensaNo Valnorio Solbedex")
                    SerialPort1.Write(Status)
                Else
                    SerialPort1.Write(FillTextForPOleDisplay("ZensaNo", " Valnorio Solbedex"))
                    SerialPort1.Close()
                    SerialPort1.Dispose()

                End If
            End If
        Catch ex As Exception
            NotifyIcon("Weighing Pole Display settings", ex.Message, 5000)
        End Try

    End Sub
    Private Sub OpenCloseWeighingmachine(ByVal BlnOpen As Boolean)
        Try
            If mytrans.WM_BlnWeighingMachineEnabled = True Then
                If BlnOpen = True Then
                    ' Calling Open on a port that is already open raises an error, so a port left
                    ' open from an earlier call is closed first.
                    If SerialPort2.IsOpen = True Then
                        SerialPort2.Close()
                    End If
                    SerialPort2.PortName = mytrans.WM_Port.ToString
                    SerialPort2.Parity = Parity.None
                    SerialPort2.DataBits = mytrans.WM_DataBit
                    SerialPort2.StopBits = mytrans.WM_BitStop
                    SerialPort2.Open()
                    ' Timer1 is what moves received readings into the quantity box, so it runs
                    ' only while the port is open.
                    Timer1.Start()
                Else
                    SerialPort2.Close()
                    Timer1.Stop()
                End If

            End If

        Catch ex As Exception
            NotifyIcon("Weighing Machine settings", ex.Message, 5000)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a serial worker thread, so it must not touch controls. ReadExisting returns whatever
    ''' is buffered at that moment, which may be only part of a reading.
    ''' </summary>
    Private Sub SerialPort2_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived
        Try
            Dim StrChunk As String = SerialPort2.ReadExisting()
            SyncLock Q
                Q.Enqueue(StrChunk)
            End SyncLock

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Drains every queued chunk but keeps only the last one's Val. Chunks "12.5" and "12.6" give
    ''' 12.6, and a chunk starting with non-numeric text gives 0.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        If SerialPort2.IsOpen Then
            SyncLock Q
                While Q.Count > 0
                    MdblWeighingmachineValue = Val(Q.Dequeue)
                End While
            End SyncLock
            ' The latest reading is always stored, but it is copied into the quantity box only
            ' while that box has focus, so other fields are never overwritten.
            If Not Me.ActiveControl.Name = TXTqTY.Name Then
                Exit Sub
            End If


            TXTqTY.Text = MdblWeighingmachineValue

        End If
    End Sub
    ''' <summary>
    ''' Applies one of four 12-point styles to every cell of a row: 1 italic light blue, 2 bold
    ''' orange, 3 italic pale yellow, 4 bold GhostWhite. Any other number leaves the row unchanged.
    ''' A new Font object is created for each cell.
    ''' </summary>
    Private Sub StyleGridRow(ByRef Dgv As DataGridView, ByVal gridRow As Integer, ByVal StyleNUmbers As Integer)
        For Clm = 0 To Dgv.Columns.Count - 1
            Select Case StyleNUmbers
                Case 1
                    Dgv(Clm, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Italic)
                    Dgv(Clm, gridRow).Style.BackColor = Color.FromArgb(156, 194, 232)
                Case 2
                    Dgv(Clm, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
                    Dgv(Clm, gridRow).Style.BackColor = Color.FromArgb(255, 171, 116)
                Case 3
                    Dgv(Clm, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Italic)
                    Dgv(Clm, gridRow).Style.BackColor = Color.FromArgb(255, 229, 154)
                Case 4
                    Dgv(Clm, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
                    Dgv(Clm, gridRow).Style.BackColor = Color.GhostWhite

            End Select
        Next
    End Sub

    Private Function GetOutstandingAmount() As String
        Try
            Dim myData As New sqlControl
            ' Parties whose ledger ID is 101 or lower get an empty string and no query.
            If Val(txtpartyName.Tag) > 101 Then

                ' Balance is debits minus credits up to the voucher date. It excludes entries
                ' carrying this voucher's RefID and voucher type, so re-opening a saved bill does
                ' not count it twice.
                myData.Open("SELECT sum([AmountD] - [AmountC]) as Balance" & _
                                "  FROM [tblVoucher] where DrLID=" & Val(txtpartyName.Tag) & " and VchDate <='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' and  not  (RefID  = " & Val(txtVchNo.Tag) & " and vchtypeID=" & mytrans.MVchTypeID & ") ")

                If Not myData.eof Then
                    ' The current bill's balance is added only when the mode of payment is CREDIT.
                    ' A previous balance of 1500 and a credit bill of 500 show a total outstanding
                    ' of 2000.
                    Dim StrBalanceOutstanding As String = "Previous Balance :" & Format(Val(myData("Balance")), DCSApp.GBizAmt) & vbCrLf & "Current  Invoice :" & _
                        IIf(Me.cmbMOP.Text.ToUpper = "CREDIT", Format(Val(lblBalance.Text), DCSApp.GBizAmt), 0) & vbCrLf & _
                    "TotalOutstanding :" & Format(Val(myData("Balance")) + IIf(Me.cmbMOP.Text.ToUpper = "CREDIT", Format(Val(lblBalance.Text), DCSApp.GBizAmt), 0), DCSApp.GBizAmt)


                    Return StrBalanceOutstanding
                End If
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try

    End Function

    Private Sub cmbMOP_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMOP.GotFocus

    End Sub

    Private Sub cmbMOP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMOP.LostFocus

    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click



        Try


            ' Toggles the settings panel. Its width follows the second column of mainPanel less 3,
            ' its height is the form height less 120, and it sits 5 pixels from the right edge
            ' just below Button1.
            panelSettings.Width = mainPanel.ColumnStyles(1).Width - 3
            panelSettings.Height = Me.Height - 120

            panelSettings.Visible = Not panelSettings.Visible

            panelSettings.BringToFront()

            panelSettings.BackColor = My.Settings.MyTitlebarColor
            panelSettings.Left = Me.Width - panelSettings.Width - 5
            panelSettings.Top = Button1.Top + Button1.Height + 15


            lblSettingsCaption.ForeColor = Color.Black
            lblSettingsCaption.Font = New Font(My.Settings.FontName, 14, FontStyle.Italic)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WindowClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowClose.Click
        Close()
    End Sub

    Private Sub frmTouchEntry_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub

    ''' <summary>
    ''' Enter runs the same check as txtGiftVoucherNo_Validating. A voucher counts only when its
    ''' status is ACTIVE and the voucher date falls between its start and end dates. On success the
    ''' offers grid is refilled; on failure the number is cleared and the discount text is set to
    ''' "000".
    ''' </summary>
    Private Sub txtGiftVoucherNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGiftVoucherNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtGiftVoucherNo.Text = "" Then Exit Sub
            Dim myData As New sqlControl
            myData.Open("SELECT     GiftCategoryWise,   dbo.tblGiftVoucher.GiftVoucherNo, dbo.tblGiftVoucher.GiftVchAmount, dbo.tblGiftVoucher.GiftVchStartDate, dbo.tblGiftVoucher.GiftVchEndDate, dbo.tblGiftVoucher.GiftVchConditionsText, dbo.tblOfferGift.GiftEligibilityBuyAmt,  dbo.tblOfferGift.GiftVoucherDiscountAmt, dbo.tblOfferGift.GiftVoucherDiscountPer, dbo.tblGiftVoucher.GIftVoucherID FROM            dbo.tblGiftVoucher INNER JOIN dbo.tblOfferGift ON dbo.tblGiftVoucher.OfferGiftID = dbo.tblOfferGift.ID  where (dbo.tblGiftVoucher.GiftVoucherNo = '" & txtGiftVoucherNo.Text.Replace("'", "''") & "' and status='ACTIVE'  and '" & Format(CDate(dtpVchDate.Text), "dd/MMM/yyyy") & "' between giftVchStartDate and GiftVchEndDate )         ")
            If Not myData.eof Then
                fillOffersTogrid("")
            Else
                NotifyIcon("GiftVoucher", "The Gift voucher is invalid /invalid redeem period or already redeemed", 5000)
                txtGiftVoucherNo.Text = ""
                txtGvDiscount.Text = "000"
            End If
        End If
    End Sub

    Private Sub txtGiftVoucherNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGiftVoucherNo.TextChanged

    End Sub

    Private Sub lblBalanceAfterReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBalanceAfterReturn.Click

    End Sub

    ''' <summary>
    ''' When gift vouchers are in use, the offers are recomputed every time the balance after return
    ''' changes.
    ''' </summary>
    Private Sub lblBalanceAfterReturn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBalanceAfterReturn.TextChanged
        If mytrans.BLNAPPLYGIFTVOUCHER Then
            fillOffersTogrid("")
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as the Enter handler, run when focus leaves the box, so a number typed without
    ''' pressing Enter is still checked. Errors here are swallowed.
    ''' </summary>
    Private Sub txtGiftVoucherNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtGiftVoucherNo.Validating
        Try
            If txtGiftVoucherNo.Text = "" Then Exit Sub
            Dim myData As New sqlControl
            myData.Open("SELECT     GiftCategoryWise,   dbo.tblGiftVoucher.GiftVoucherNo, dbo.tblGiftVoucher.GiftVchAmount, dbo.tblGiftVoucher.GiftVchStartDate, dbo.tblGiftVoucher.GiftVchEndDate, dbo.tblGiftVoucher.GiftVchConditionsText, dbo.tblOfferGift.GiftEligibilityBuyAmt,  dbo.tblOfferGift.GiftVoucherDiscountAmt, dbo.tblOfferGift.GiftVoucherDiscountPer, dbo.tblGiftVoucher.GIftVoucherID FROM            dbo.tblGiftVoucher INNER JOIN dbo.tblOfferGift ON dbo.tblGiftVoucher.OfferGiftID = dbo.tblOfferGift.ID  where (dbo.tblGiftVoucher.GiftVoucherNo ='" & txtGiftVoucherNo.Text.Replace("'", "''") & "' and status='ACTIVE'  and '" & Format(CDate(dtpVchDate.Text), "dd/MMM/yyyy") & "' between giftVchStartDate and GiftVchEndDate )         ")
            If Not myData.eof Then
                fillOffersTogrid("")
            Else
                NotifyIcon("GiftVoucher", "The Gift voucher is invalid /invalid redeem period or already redeemed", 5000)
                txtGiftVoucherNo.Text = ""
                txtGvDiscount.Text = "000"
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clicking the item details label recalculates the grid sizes.
    ''' </summary>
    Private Sub lblItemDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblItemDetails.Click
        FILLGRIDSIZE()
    End Sub

    ''' <summary>
    ''' Cancelling keeps the cell in edit mode so the user can correct it, and ThrowException set to
    ''' False stops the grid's own error dialog.
    ''' </summary>
    Private Sub DGVItem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvItem.DataError
        MsgBox("the Value entered is not correct format. please correct it", MsgBoxStyle.Critical)
        e.Cancel = True
        e.ThrowException = False
    End Sub

    ''' <summary>
    ''' Clicking the offers grid refills it from the current bill state.
    ''' </summary>
    Private Sub DataGridView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick
        fillOffersTogrid("")
    End Sub


End Class
