' A voucher-entry form that numbers vouchers, steps between saved vouchers of one voucher type,
' and opens item, batch, analysis and settings windows from its buttons. It also lays out the
' search panel and provides amount formatting and rounding helpers. The shared state is mytrans,
' which supplies the voucher type ID, numbering mode, prefix and search flag, together with
' StrMastertableName, which names the master table queried. txtVchNo.Tag is treated as the InvID
' of the voucher on screen and is the starting point for Previous/Next. Both mytrans and
' StrMastertableName must be set before fillVchNo or the navigation buttons run.
Partial Public Class frmBatchShifting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name of the master table that holds vouchers; fillVchNo does nothing while it is empty, and
    ''' UPDOWNINVOICES builds its SQL from it.
    ''' </summary>
    Dim StrMastertableName As String

    Dim MVchType As String
    Dim MVchTypeID As Long

    Dim MParentVchTypeID As Long


    ''' <summary>
    ''' Settings of the current voucher type, read by numbering, navigation, search and the settings
    ''' button.
    ''' </summary>
    Dim mytrans As transSettings

    Friend WithEvents txtvchnoPrefix As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtVchNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSearch As TextBox
    Friend WithEvents panelsearch As Panel
    Friend WithEvents dgvSubMenu As DataGridView

    Private Sub fillVchNo()
        Try
            If StrMastertableName = "" Then Exit Sub
            ' In modes 0 and 1 the number box is filled from GetMaxID over AutoNum for this
            ' voucher type, considering only AutoNum values below 99999999999999; in mode 2 the
            ' box keeps whatever it already holds.
            If mytrans.Numberingmode <= 1 Then txtVchNo.Text = GetMaxID(StrMastertableName, "AutoNum", " VchTypeID=" & mytrans.MVchTypeID & " and AutoNum <99999999999999 ")
            If Val(txtVchNo.Text) = 1 Then
            End If
            ' Mode 0 or below locks the number and prefix boxes so the automatic number cannot be
            ' edited, and modes 1 and 2 unlock them. Any mode above 2 matches no case and leaves
            ' their enabled state as it was.
            Select Case mytrans.Numberingmode
                Case Is <= 0
                    txtVchNo.Enabled = False
                    txtvchnoPrefix.Enabled = False


                Case 1
                    txtVchNo.Enabled = True
                    txtvchnoPrefix.Enabled = True
                Case 2
                    txtVchNo.Enabled = True
                    txtvchnoPrefix.Enabled = True
            End Select

            txtvchnoPrefix.Text = mytrans.Prefix.ToString
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsettings.Click
        ' Opens the voucher-type settings window for the current voucher type ID.
        LoadForm("VCHTYPE", True, mytrans.MVchTypeID, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Cursor = Cursors.WaitCursor
        ' When the settings flag is on, the search is narrowed to today's date, formatted
        ' dd/MMM/yyyy, and to this counter; otherwise no extra filter is passed.
        ShowSearch(Me, "", mytrans.MVchType, mytrans.MVchTypeID, "", _
        IIf(mytrans.blnSearchButtonDisplayTodaysEntryOnly, " and InvDate='" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "' and counterID=" & DCSApp.CounterID, ""), Nothing, Nothing)
        Cursor = Cursors.Default

    End Sub
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click

        UPDOWNINVOICES(False)

    End Sub
    Private Sub UPDOWNINVOICES(ByVal BLNUP As Boolean)
        Try
            If mytrans.BlnEditMode Then

            End If
            Dim sqlcmd As New sqlControl
            Dim MTag As Long
            Dim Mval As Long
            MTag = Val(txtVchNo.Tag)
            ' A Tag of 0 means no saved voucher is on screen, so navigation starts from the InvID
            ' that GetMaxID gives for this voucher type.
            If MTag = 0 Then MTag = GetMaxID(StrMastertableName, "InvID", " vchtypeID=" & mytrans.MVchTypeID)

            ' Vouchers are ordered by AutoNum rather than InvID, so the current position is
            ' converted to its AutoNum before seeking a neighbour.
            Mval = Val(GetTableValue(StrMastertableName, "AutoNUm", "where INvID=" & MTag))

            If BLNUP Then
                sqlcmd.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm>" & Mval & " order by AutoNUm asc ")
            Else

                sqlcmd.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm< " & Mval & " order by AutoNUm desc")
                If sqlcmd.eof Then
                    ' Previous with nothing lower wraps round to the voucher with the highest
                    ' AutoNum.
                    sqlcmd.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " order by AutoNUm Desc ")
                End If
            End If
            ' The else branch is reached when Next finds no higher AutoNum, or when Previous finds
            ' no voucher of this type at all; either way a notice is shown and an empty new
            ' voucher opens.
            If Not sqlcmd.eof Then
                LoadWindow(mytrans.MVchType, True, sqlcmd("InvID"), "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            Else

                NotifyIcon(mytrans.MVchType, "No higher bills found. Loading new bill", 5000)
                LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        UPDOWNINVOICES(True)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        LoadForm("EDIT WINDOW", True, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Try
            LoadForm("ITEMMASTER", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnItemEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemEdit.Click

        Try
            ' An empty grid leaves no stock row to act on.
            If Val(Me.dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub

            If Me.dgvSubMenu.CurrentRow.Cells(1).Value.ToString Is Nothing Then Exit Sub

            ' The first column of the first selected row holds the ItemStockID; the item ID is
            ' looked up from vwstockqty and the item master opens in edit mode for it.
            Dim StockID As Long = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            Dim itemID = GetTableValue("vwstockqty", "ItemID", "where ItemStockID=" & StockID)

            LoadForm("ITEMMASTER", True, itemID, False, 0, 0, False, False, Nothing, False, Nothing, "")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        Try
            If Val(Me.dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub

            ' Resolves the selected stock row to its ItemID through tblItemStock and opens the
            ' item analysis window for that item. Any exception is discarded without a message.
            Dim StockID As Integer = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            Dim stockGRPID As Integer = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & StockID)

            Dim ItemID As Integer = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & StockID)
            LoadForm("ITEMANALYSIS", True, ItemID, False, 0, 0, False, False, Nothing, False, Nothing, "")



        Catch ex As Exception

        End Try

    End Sub


    Private Sub btnBatchCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatchCreate.Click
        Try
            If Val(Me.dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub

            Dim StockID As Integer = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            Dim stockGRPID As Integer = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & StockID)

            Dim ItemID As Integer = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & StockID)

            ' The batch form is loaded with the stock group and item before ShowDialog, which
            ' blocks until the user closes it.
            frmItemBatch.Loadwindow(True, Val(stockGRPID), ItemID)
            frmItemBatch.ShowDialog()
            frmItemBatch.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub frmtransaction_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The search panel occupies the lower part of the form: with a height of 800 it starts at
        ' 440 and is 304 tall, and it spans the width less 30 from a left edge of 10.
        panelsearch.Top = (Me.Height * 0.55)
        panelsearch.Width = Me.Width - 30
        panelsearch.Height = (Me.Height * 0.38)
        panelsearch.Left = 10


    End Sub


    Private Sub dgvSubMenu_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubMenu.CellDoubleClick
        Try
            ' Copies column 1 of the clicked row into the search box and then sends Enter while
            ' that box has focus. A double-click on the header row gives RowIndex -1, which throws
            ' and is silently caught.
            txtSearch.Text = dgvSubMenu.Rows(e.RowIndex).Cells(1).Value.ToString
            ShowSubWindow(txtSearch.Text)
            txtSearch.Focus()
            SendKeys.Send("{ENTER}")
        Catch ex As Exception

        End Try
    End Sub

    Function FormatSQL(ByVal StrField As String)
        ' Returns the text unchanged.
        Return StrField
    End Function
    Function ReportParameter(ByVal Name As String, ByVal Value As String) As Microsoft.Reporting.WinForms.ReportParameter
        ' Empty names and values are replaced by a single space before the report parameter is
        ' built.
        If Value = "" Then Value = " "
        If Name = "" Then Name = " "
        Return New Microsoft.Reporting.WinForms.ReportParameter(Name, Value)

    End Function


    Function FormatAmt(ByVal myValue As Double, ByVal MyFormat As String) As String
        Try
            ' The number of decimals comes from DCSApp.Gdecimal; with 2, 3.456 gives "3.46". If
            ' formatting fails, the number is returned as text.
            FormatAmt = Format(Val(myValue), "f" & DCSApp.Gdecimal.ToString & "")
        Catch ex As Exception
            FormatAmt = myValue
        End Try
    End Function

    Private Sub DtpEffectiveDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        KeyDownCode(e)
    End Sub
    ''' <summary>
    ''' The mode argument selects the rounding: 0 only formats, 1 rounds to a whole number (or to
    ''' quarter steps under middle-east currency), 2 rounds up to a step and 3 rounds down to one.
    ''' The result is returned as a string. Because of On Error Resume Next, a failing statement is
    ''' skipped rather than raised.
    ''' </summary>
    Function RoundOffAmount(ByVal Amount As Double, Optional ByVal NoneNormalUpDown0123 As Integer = 4, Optional ByVal MinRndLimit As Double = 0, Optional ByVal DecPlc As Integer = 2) As String
        On Error Resume Next

        Dim RoundOffPattern, mval As String
        Dim IntVal As Double
        Dim IntDecVal As Double
        Dim StrDecVal As Double
        Dim sign As Integer
        Dim UDVal As Long

        Dim OldMinRndLimit
        OldMinRndLimit = MinRndLimit
        If MinRndLimit = 0 Then MinRndLimit = 0.5
        ' The format pattern has DecPlc zero digits: DecPlc 2 gives "#0.00" and DecPlc 0 gives
        ' "#0".
        RoundOffPattern = "#0" & IIf(DecPlc > 0, ".", "") & Replace(Space(DecPlc), " ", "0")
        ' The default mode 4 is turned into mode 1 with two decimals and a 0.50 limit, overriding
        ' any limit passed in.
        If NoneNormalUpDown0123 = 4 Then
            NoneNormalUpDown0123 = 1
            RoundOffPattern = "#0.00"
            MinRndLimit = "0.50"
        End If
        If Amount = 0 Then
            RoundOffAmount = 0
        Else
            ' StrDecVal is the fractional part in units of 10^-DecPlc, so 12.75 with DecPlc 2
            ' gives 75.
            StrDecVal = (Val(Amount) - Int(Val(Amount))) * 10 ^ DecPlc
            ' Whole amounts come back unchanged when the limit is below 5; at 5 or above they
            ' continue, so that modes 2 and 3 can snap them to a multiple.
            If MinRndLimit < 5 And StrDecVal = 0 Then
                RoundOffAmount = Amount
                Exit Function
            End If
            Select Case NoneNormalUpDown0123
                Case 0
                    RoundOffAmount = Format(Amount, RoundOffPattern)
                Case 1
                    StrDecVal = (Val(Amount) - Int(Val(Amount))) * 10 ^ DecPlc
                    ' IntVal is the text before the decimal point, so 12.75 gives 12.
                    IntVal = Strings.Left(Amount, InStr(1, CStr(Amount), ".") - 1)
                    If StrDecVal = 0 Then
                        RoundOffAmount = Amount
                    Else
                        If Not DCSApp.BlnMiddleEastCurrency Then
                            ' The comparisons with 50 mean half a unit only when DecPlc is 2. With
                            ' a limit below 1 or equal to 1, a fraction above 50 rounds up and
                            ' anything else rounds down: 12.75 gives "13.00" and 12.50 gives
                            ' "12.00".
                            If MinRndLimit < 1 Then
                                If (StrDecVal > 50) Then
                                    sign = 1
                                ElseIf (StrDecVal <= 50) Then
                                    sign = 0
                                ElseIf (StrDecVal = 50) Then
                                    sign = 0
                                End If
                                RoundOffAmount = Format((IntVal + sign), RoundOffPattern)
                            ElseIf MinRndLimit = 1 Then
                                If StrDecVal > 50 Then sign = 1 Else If StrDecVal <= 50 Then sign = 0
                                RoundOffAmount = Format((IntVal + sign), RoundOffPattern)
                            ElseIf MinRndLimit = 2 Then
                                ' A limit of 2 rounds a half upward, so 12.50 gives "13.00"; any
                                ' other limit only formats the amount.
                                If (StrDecVal >= 50) Then
                                    sign = 1
                                ElseIf (StrDecVal < 50) Then
                                    sign = 0
                                End If
                                RoundOffAmount = Format((IntVal + sign), RoundOffPattern)
                            Else
                                RoundOffAmount = Format(Amount, RoundOffPattern)
                            End If
                        Else  'mideast
                            ' Middle-east amounts are snapped to quarter steps, and fractions
                            ' already a multiple of 25 are returned unchanged.
                            If StrDecVal Mod 25 > 0 Then
                                Dim m As Double
                                m = StrDecVal Mod 100
                                UDVal = StrDecVal - m
                                ' DECIMAL UPPER AND REMIANING DECIMAL PART
                                If m > 25 And m < 50 Then
                                    sign = 50
                                ElseIf m < 25 Then
                                    sign = 0
                                ElseIf m > 75 Then
                                    sign = 0
                                ElseIf m < 75 Then
                                    sign = 75 ' can be changed to 7 or 8 or 9 or 10 according to Min diplay 
                                ElseIf m > 75 Then
                                    sign = 0
                                End If

                                mval = Format(0 + sign, "0#")
                                ' Above 75 the fraction carries a whole 100 into the upper decimal
                                ' part; with two decimals that is the next whole number.
                                If m > 75 Then UDVal = UDVal + 100
                                ' 12.30 falls between 25 and 50 and gives "12.50"; 12.60 falls
                                ' below 75 and gives "12.75"; 12.10 gives "12.00". The two-digit
                                ' text in mval is added numerically to UDVal.
                                RoundOffAmount = Format(IntVal + (UDVal + mval) / 10 ^ DecPlc, RoundOffPattern)


                            Else
                                RoundOffAmount = Amount
                                End If
                            End If
                    End If


                Case 2
                    ' Round up. With a limit of 1 or below, the limit is added when the fraction
                    ' is smaller than it and twice the limit otherwise: with a limit of 0.5, 12.30
                    ' gives "12.50" and 12.70 gives "13.00".
                    StrDecVal = CInt((Val(Amount) - Int(Val(Amount))) * 10 ^ DecPlc)
                    ' Appending a tiny fraction gives a whole amount a decimal point, so the
                    ' Left/InStr extraction of IntVal has a "." to find.
                    If StrDecVal = 0 Then Amount = Amount & ".0000000001"
                    IntVal = Strings.Left(Amount, InStr(1, CStr(Amount), ".") - 1)

                    If MinRndLimit > 1 Then
                        ' With a limit of 5, 23.40 gives a quotient of 4.68 and a remainder of
                        ' 3.40, which is at least 1, so the result is 5 × (4 + 1) = "25.00". For
                        ' 20.50 the remainder is 0.50, which is below 1, so the gap of 4.50 is
                        ' added, also giving "25.00".
                        mval = Format((Amount / MinRndLimit), RoundOffPattern)
                        IntDecVal = IIf((Format(Amount - (Int(mval) * MinRndLimit), RoundOffPattern) >= 1), 1, 0)
                        If IntDecVal = 0 Then
                            RoundOffAmount = Format(Amount + (MinRndLimit - (Amount - (Int(mval) * MinRndLimit))), RoundOffPattern)
                        Else
                            If InStr(1, mval, ".", CompareMethod.Text) > 0 Then
                                RoundOffAmount = Format(MinRndLimit * (Int(mval) + IIf(mval - Int(mval) > 0, 1, 0)), RoundOffPattern)
                            Else
                                RoundOffAmount = Format(IntVal, RoundOffPattern)

                            End If
                        End If
                    Else
                        mval = Format(Amount / MinRndLimit, RoundOffPattern)
                        IntDecVal = "0." & Mid(Val(mval), InStr(Val(mval), ".") + 1, Len(mval) - InStr(Val(mval), "."))
                        If InStr(1, mval, ".", CompareMethod.Text) > 0 Then
                            RoundOffAmount = Format(IntVal + IIf(StrDecVal / 10 ^ DecPlc < MinRndLimit, MinRndLimit, MinRndLimit * 2), RoundOffPattern)
                        End If
                    End If
                Case 3  'Round down
                    StrDecVal = (Val(Amount) - Int(Val(Amount))) * 10 ^ DecPlc
                    ' Round down uses the same tiny-fraction step, then removes it again once
                    ' IntVal is extracted, so the arithmetic runs on the original amount.
                    If StrDecVal = 0 Then Amount = Amount & ".0000000001"
                    IntVal = Strings.Left(Amount, InStr(1, CStr(Amount), ".") - 1)
                    If StrDecVal = 0 Then Amount = Amount - 0.0000000001

                    If MinRndLimit > 1 Then
                        ' With a limit of 5, 23.40 gives a quotient of 4.68 with a fractional
                        ' part, so the result is 5 × 4 = "20.00".
                        mval = Format((Amount / MinRndLimit), IIf(StrDecVal = 0, "00.00", RoundOffPattern))
                        IntDecVal = IIf((Format(Amount - (Int(mval) * MinRndLimit), RoundOffPattern) >= 1), 1, 0)
                        If IntDecVal = 0 Then
                            RoundOffAmount = Format(Amount - (Amount Mod MinRndLimit), "0.00")
                        Else
                            If InStr(1, mval, ".", CompareMethod.Text) > 0 Then
                                RoundOffAmount = Format(MinRndLimit * (Int(mval) + IIf(mval - Int(mval) > 0, 0, 1)), RoundOffPattern)
                            Else
                                RoundOffAmount = Format(IntVal, RoundOffPattern)

                            End If
                        End If
                        ' A remainder that formats to zero means the amount is already a multiple
                        ' of the limit, so its whole part is returned.
                        If Format(Amount - (Int(mval) * MinRndLimit), RoundOffPattern) = 0 Then
                            RoundOffAmount = Format(IntVal, RoundOffPattern)
                        End If

                    Else
                        mval = Format(Amount / MinRndLimit, RoundOffPattern)
                        IntDecVal = "0." & Mid(Val(mval), InStr(Val(mval), ".") + 1, Len(mval) - InStr(Val(mval), "."))
                        If InStr(1, mval, ".", CompareMethod.Text) > 0 Then
                            ' The fraction is dropped when it is at most the limit and replaced by
                            ' the limit otherwise: with a limit of 0.5, 12.30 gives "12.00" and
                            ' 12.70 gives "12.50".
                            RoundOffAmount = Format((IntVal) - IIf(StrDecVal / 10 ^ DecPlc <= MinRndLimit, 0, -MinRndLimit), RoundOffPattern)
                        End If
                    End If
                Case 4
            End Select
        End If
        MinRndLimit = OldMinRndLimit
    End Function


    Private Sub hideallpanels()
        panelsearch.Visible = False

    End Sub

    Private Sub DGVBillSearch_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
End Class
