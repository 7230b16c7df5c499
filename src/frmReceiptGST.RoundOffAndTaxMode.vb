' Handles the delete, tax-mode and recalculation events of the GST receipt voucher form, and
' supplies its formatting and rounding helpers. Changing the tax mode reshapes the layout, refills
' each item row's tax percentage from the ledger's IGSTTaxPer and then calls CALCTOTAL. The state
' code and GST number controls also trigger CALCTOTAL. The handlers share mblnEditMode, the
' mytrans voucher identity, the DGVItem grid and the form-level rs. The amount and SQL formatters
' take their decimal places from DCSApp.Gdecimal, while RoundOffAmount applies a chosen rounding
' mode and step to a single amount.
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the loaded voucher only when mblnEditMode is set; otherwise it just shows a notice.
    ''' The voucher is identified by the number kept in txtVchNo.Tag together with the type, type ID
    ''' and parent type ID held in mytrans.
    ''' </summary>
    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        ' Assigns the form-level rs, not a local variable.
        rs = New sqlControl
        If (mblnEditMode = True) Then
            If MsgBox("Are you sure you want to delete this Voucher", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = DialogResult.Yes Then
                ' The log entry and the reload run only when DeletemasterTrans returns True, so a
                ' failed delete leaves the voucher on screen.
                If DeletemasterTrans(mytrans.MVchType, Val(txtVchNo.Tag), mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False) = True Then
                    writeuserlog(UserActivity.Delete_Entry, "DELETED", txtVchNo.Text + "Deleted manually", mytrans.MVchTypeID, mytrans.MParentVchTypeID, txtVchNo.Text, Val(txtVchNo.Tag), mytrans.MVchType)
                    ' Reloads the window for the same voucher type with no voucher selected, which
                    ' clears the form after the delete.
                    LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
                    NotifyIcon("Voucher Delete", "Transaction Deleted ", 5000)
                End If
            End If
        Else
            NotifyIcon("Voucher Delete", "Please open a voucher to delete", 5000)
        End If
    End Sub
    ''' <summary>
    ''' Builds a SQL CASE expression that turns zero into NULL and otherwise converts to decimal
    ''' with DCSApp.Gdecimal places; for "Amt" and 2 places it yields " case Amt when 0.0 then null
    ''' else  convert(decimal(20,2), Amt) end". StrField is inserted into the text as given.
    ''' </summary>
    Function FormatSQL(ByVal StrField As String)
        Dim Rnd As Integer = DCSApp.Gdecimal
        Return " case " & StrField & " when 0.0 then null else  convert(decimal(20," & Rnd & "), " & StrField & ") end"
    End Function
    Function ReportParameter(ByVal Name As String, ByVal Value As String) As ReportParameter
        ' An empty name or value becomes a single space before the ReportParameter is built.
        If Value = "" Then Value = " "
        If Name = "" Then Name = " "
        Return New ReportParameter(Name, Value)
    End Function
    Function FormatAmt(myValue As Double, Optional MyFormat As String = "") As String
        Try
            ' The fixed-point specifier "f" plus DCSApp.Gdecimal turns 12.5 with 2 places into
            ' "12.50"; if formatting throws, the raw value is returned as text.
            Return Format(Val(myValue), "f" + DCSApp.Gdecimal.ToString + "")
        Catch ex As Exception
            Return myValue
        End Try
    End Function
    Private Sub DtpEffectiveDate_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DtpEffectiveDate.KeyDown
        KeyDownCode(e)
    End Sub
    Private Sub DtpEffectiveDate_ValueChanged(sender As Object, e As System.EventArgs) Handles DtpEffectiveDate.ValueChanged

    End Sub
    Private Sub cmbTaxMode_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbTaxMode.KeyDown
        ' Enter sets SuppressNavigation on the combo and moves focus straight to txtSearch.
        If e.KeyCode = Keys.Enter Then
            Me.cmbTaxMode.SuppressNavigation = 1
            txtSearch.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Index 0 means no tax; any higher index shows the tax panel and the party, state, GST and
    ''' mobile controls. On Error Resume Next skips any failing step and the handler carries on.
    ''' </summary>
    Private Sub cmbTaxMode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTaxMode.SelectedIndexChanged
        On Error Resume Next
        Dim blnIsTax As Boolean

        If Me.cmbTaxMode.SelectedIndex > 0 Then
            blnIsTax = True
        Else
            blnIsTax = False
        End If
        If blnIsTax = False Then
            Me.tlpTaxType.Visible = False
            ' Setting row 1 of tlpmaintable to height 0 hides the tax block, and 121 restores it;
            ' the resize handler is then called to lay the form out again.
            tlpmaintable.RowStyles(1).Height = 0

            tlpmaintable.RowStyles(0).SizeType = 1
        Else
            Me.tlpTaxType.Visible = True
            tlpmaintable.RowStyles(1).Height = 121
            tlpmaintable.RowStyles(0).SizeType = 1
        End If

        frmReceiptGST_Resize(Nothing, Nothing)
        lblParty.Visible = blnIsTax
        Me.txtpartySearch.Visible = blnIsTax
        dgvCalculation.Visible = blnIsTax
        LBLsTATE.Visible = blnIsTax
        cmbStateCode.Visible = blnIsTax
        txtMobileNo.Visible = blnIsTax
        lbltransType.Visible = blnIsTax
        cboTranstype.Visible = blnIsTax
        btnPartyNew.Visible = blnIsTax
        btnPartyEdit.Visible = blnIsTax
        txtGSTNo.Visible = blnIsTax
        lblGSTNo.Visible = blnIsTax

        lblMobile.Visible = blnIsTax

        ' The code below runs only when the user changed the combo, not when code changed it while
        ' another control had focus.
        If ActiveControl.Name <> cmbTaxMode.Name Then Exit Sub


        Dim blnIsISGT As Boolean

        ' With a net amount above zero, the search and ledger fields are cleared and the handler
        ' stops, so row tax rates and totals are not recomputed here.
        If Val(txtNetAmount.Text) > 0 Then
            txtSearch.Text = ""
            txtSearch.Tag = ""
            txtLedgerName.Text = ""
            txtLedgerName.Tag = ""
            NotifyIcon("Tax Change ", "You are in the middle of a transaction. Clearing the item and changing tax percentage ", 5000)
            Exit Sub
        End If
        ' The layout choice uses ItemData of the selected entry: 1 hides the tax type panel, 2 is
        ' the IGST case and 3 shows the panel.
        Select Case cmbTaxMode.ItemData(Me.cmbTaxMode.SelectedIndex)
            Case 1
                Me.tlpTaxType.Visible = False
                blnIsISGT = False
                tlpmaintable.RowStyles(1).Height = 0

                tlpmaintable.RowStyles(0).SizeType = 1
            Case 2
                Me.tlpTaxType.Visible = True
                blnIsISGT = True

            Case 3
                Me.tlpTaxType.Visible = True
                blnIsISGT = False

        End Select
        ' In the IGST case the tax type, bill type and transaction type panels are hidden,
        ' overriding the Visible = True set just above.
        If blnIsISGT = True Then
            Me.tlpTaxType.Visible = False
            Me.tlpBillType.Visible = False
            Me.tlptranstype.Visible = False

        End If

        ' This local rs hides the form-level rs for the rest of the handler.
        Dim rs As New sqlControl
        ' For every grid row that has a ledger ID, the ledger's IGSTTaxPer from VwLedgerBalance
        ' sets the row's tax percentage.
        For i As Integer = 0 To DGVItem.RowCount - 1
            If Val(DGVItem.Item(CledgerID, i).Value) > 0 Then
                rs.Open("Select IGSTTaxPer from VwLedgerBalance where LedgerID=" & Val(DGVItem.Item(CledgerID, i).Value))
                Do Until rs.eof
                    ' The rate choice reads ItemDataString, not ItemData. A value of 1 or 2 copies
                    ' IGSTTaxPer formatted to DCSApp.Gdecimal places, and any other value sets the
                    ' rate to 0.
                    If cmbTaxMode.ItemDataString(Me.cmbTaxMode.SelectedIndex) = 0 Then
                        Me.DGVItem.Item(ctaxPer, i).Value = 0
                        Me.DGVItem.Item(ctaxPer, i).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(Me.cmbTaxMode.SelectedIndex) = 1 Then
                        DGVItem.Item(ctaxPer, i).Value = FormatAmt(Val(rs("IGSTTaxPer")), DCSApp.Gdecimal)
                    ElseIf cmbTaxMode.ItemDataString(Me.cmbTaxMode.SelectedIndex) = 2 Then
                        DGVItem.Item(ctaxPer, i).Value = FormatAmt(Val(rs("IGSTTaxPer")), DCSApp.Gdecimal)

                    Else
                        DGVItem.Item(ctaxPer, i).Value = 0
                    End If
                    rs.MoveNext()
                Loop
            End If
        Next

        ' Totals are recalculated once, after all row rates are set.
        CALCTOTAL()


    End Sub
    Private Sub btngrid_Click(sender As System.Object, e As System.EventArgs)
        frmGrid.Show()
        frmGrid.showgrid(DGVItem)
    End Sub
    Private Sub btnVersion_Click(sender As System.Object, e As System.EventArgs)
        Try
            panelPrintSettings.Visible = Not (panelPrintSettings.Visible)
            ' Centers the panel on the form: a form width of 1000 and a panel width of 400 put its
            ' left edge at 300.
            panelPrintSettings.Left = (Me.Width - panelPrintSettings.Width) / 2
            panelPrintSettings.Top = (Me.Height - panelPrintSettings.Height) / 2
            panelPrintSettings.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Rounds Amount and returns the result as text. NoneNormalUpDown0123 picks the mode: 0 formats
    ''' only, 1 rounds normally, 2 rounds up and 3 rounds down. MinRndLimit is the step (0 means
    ''' 0.5), and DecPlc sets the decimals. On Error Resume Next skips failing steps, so the result
    ''' stays as last set.
    ''' </summary>
    Function RoundOffAmount(Amount As Double, Optional NoneNormalUpDown0123 As Integer = 4, Optional MinRndLimit As Double = 0, Optional DecPlc As Integer = 2) As String
        On Error Resume Next
        Const Norm = 1
        Dim Roundstyle, NumDigit, decPart As String
        Dim Origpart, fixPart As Double
        Dim pp As Integer
        Dim Originalvalue As Double = MinRndLimit
        If MinRndLimit = 0 Then MinRndLimit = 0.5
        Dim intIsItoken1 As Double

        ' Puts DecPlc zeros after the point: DecPlc 2 gives "#0.00" and DecPlc 0 gives "#0".
        Roundstyle = "#0" & IIf(DecPlc > 0, ".", "") & Replace$(Space$(DecPlc), " ", "0")

        ' Mode 4, the default, becomes normal rounding with pattern "#0.00" and step 0.50,
        ' whatever DecPlc and MinRndLimit were passed.
        If NoneNormalUpDown0123 = 4 Then
            NoneNormalUpDown0123 = Norm
            Roundstyle = "#0.00"
            MinRndLimit = "0.50"
        End If

        Select Case Amount
            Case 0
                RoundOffAmount = 0
            Case Else
                ' decPart is a String holding the fraction scaled by 10^DecPlc, so 12.37 with 2
                ' places gives about 37; binary floating point can leave it slightly below the
                ' whole number.
                decPart = (Val(Amount) - Int(Val(Amount))) * (10 ^ DecPlc)

                ' A whole amount with a step below 5 is returned unchanged, without formatting.
                If MinRndLimit < 5 And decPart = 0 Then
                    RoundOffAmount = Amount
                    Exit Function
                End If
                Select Case NoneNormalUpDown0123
                    Case 0
                        RoundOffAmount = Format(Amount, Roundstyle)
                    Case 1
                        NumDigit = CStr((Val(Amount) - Int(Val(Amount))) * (10 ^ DecPlc))
                        ' The whole part is read from the text of Amount up to its decimal point.
                        fixPart = CDbl((Microsoft.VisualBasic.Left(CStr(Amount), (InStr(1, CStr(Amount), ".") - 1))))

                        If decPart = 0 Then
                            RoundOffAmount = Amount
                            Exit Function
                        End If

                        If DCSApp.BlnMiddleEastCurrency = False Then

                            ' Thresholds compare against 50 on the scaled fraction, which is half
                            ' a unit when DecPlc is 2. With a step of 1 or less, exactly 50 rounds
                            ' down: 12.50 gives "12.00" and 12.75 gives "13.00". A step of 2
                            ' rounds 50 up, so 12.50 gives "13.00"; any other step only formats.
                            If MinRndLimit < 1 Then

                                ' Normally Up 
                                If CDbl(decPart) > 50 Then
                                    pp = 1
                                ElseIf CDbl(decPart) <= 50 Then
                                    pp = 0
                                ElseIf CDbl(decPart) = 50 Then
                                    pp = 0
                                End If
                                RoundOffAmount = Format(fixPart + pp, Roundstyle)
                            ElseIf MinRndLimit = 1 Then

                                If CDbl(decPart) > 50 Then
                                    pp = 1

                                ElseIf CDbl(decPart) <= 50 Then
                                    pp = 0
                                End If
                                RoundOffAmount = Format(fixPart + pp, Roundstyle)
                            ElseIf MinRndLimit = 2 Then

                                If CDbl(decPart) >= 50 Then
                                    pp = 1
                                ElseIf CDbl(decPart) < 50 Then
                                    pp = 0
                                End If
                                RoundOffAmount = Format(fixPart + pp, Roundstyle)
                            Else
                                RoundOffAmount = Format(Amount, Roundstyle)
                            End If
                        Else
                            ' Middle East currencies round to quarters: 12.30 gives 12.50, 12.60
                            ' gives 12.75 and 12.10 gives 12.00. A remainder over 75 adds 100 to
                            ' fullpart, so 12.80 gives 13.00. A fraction already on a quarter is
                            ' returned unchanged.
                            If decPart Mod 25 > 0 Then
                                Dim rest As Long
                                Dim fullpart As Long
                                Dim decRnd As Integer
                                rest = decPart Mod 100
                                fullpart = decPart - rest
                                If rest > 25 And rest < 50 Then
                                    decRnd = 50
                                ElseIf rest < 25 Then
                                    decRnd = 0
                                ElseIf rest > 75 Then
                                    decRnd = 0
                                ElseIf rest < 75 Then
                                    decRnd = 75
                                ElseIf rest > 75 Then
                                    decRnd = 0
                                End If
                                'add back the decRnd digit to the original number as decimal and format 
                                RoundOffAmount = Format(0 + decRnd, "0#")
                                If rest > 75 Then
                                    fullpart = fullpart + 100
                                End If
                                ' RoundOffAmount holds the two-digit decRnd text here. Adding it
                                ' to the Long fullpart is numeric, and the sum is scaled back by
                                ' 10^DecPlc before the whole part is added.
                                RoundOffAmount = Format(fixPart + (fullpart + RoundOffAmount) / 10 ^ DecPlc, Roundstyle)
                            Else
                                'return original
                                RoundOffAmount = Amount
                            End If
                        End If
                    Case 2
                        NumDigit = CStr(CInt((Val(Amount) - Int(Val(Amount))) * (10 ^ DecPlc)))
                        If CDbl(NumDigit) = 0 Then

                            ' Appending a tiny fraction to a whole amount puts a decimal point in
                            ' its text, which the whole-part extraction below depends on.
                            Amount = Amount & ".0000000001"

                        End If

                        Origpart = CDbl(Microsoft.VisualBasic.Left(CStr(Amount), (InStr(1, CStr(Amount), ".") - 1)))
                        ' Steps above 1 round up to the next multiple: 123.40 with step 5 gives
                        ' quotient 24.68 and remainder 3.40, so 123.40 + 1.60 = "125.00". A
                        ' remainder under 1 uses the quotient instead, e.g. 120.50 gives 5 × (24 +
                        ' 1) = "125.00".
                        If MinRndLimit > 1 Then
                            Dim sngNearestDiv As String = Format(Amount / MinRndLimit, Roundstyle)
                            intIsItoken1 = CDbl(IIf(CDbl(Format(CDbl(Amount) - (Int(CDbl(sngNearestDiv)) * MinRndLimit), Roundstyle)) >= 1, 1, 0))
                            If intIsItoken1 <> 0 Then
                                RoundOffAmount = Format(CDbl(Amount) + (MinRndLimit - (CDbl(Amount) - (Int(CDbl(sngNearestDiv)) * MinRndLimit))), Roundstyle)
                            Else
                                If InStr(1, sngNearestDiv, ".", vbTextCompare) Then
                                    RoundOffAmount = Format((MinRndLimit * (Int(CDbl(sngNearestDiv)) + IIf((CDbl(sngNearestDiv) - Int(CDbl(sngNearestDiv))) > 0, 1, 0))), Roundstyle)
                                Else
                                    RoundOffAmount = Format(Origpart, Roundstyle)
                                End If
                            End If
                        Else
                            Dim sngNearestDiv As String = Format(Amount / MinRndLimit, Roundstyle)

                            intIsItoken1 = CDbl("0." & Mid(CStr(Val(sngNearestDiv)), InStr(CStr(Val(sngNearestDiv)), ".") + 1, Len(sngNearestDiv) - InStr(CStr(Val(sngNearestDiv)), ".")))
                            If InStr(1, sngNearestDiv, ".", vbTextCompare) Then
                                ' Steps of 1 or less add one step when the fraction is below the
                                ' step and two steps otherwise: with step 0.5, 12.30 gives "12.50"
                                ' and 12.70 gives "13.00".
                                RoundOffAmount = Format(CDbl(Origpart) + IIf(CDbl("0." & NumDigit) < MinRndLimit, MinRndLimit, MinRndLimit * 2), Roundstyle)
                            End If
                        End If
                    Case 3

                        ' CInt is applied to the fraction before scaling, so NumDigit comes out as
                        ' 0 or 10^DecPlc rather than the scaled fraction digits.
                        NumDigit = CStr(CInt(Val(Amount) - Int(Val(Amount))) * (10 ^ DecPlc))
                        If CDbl(NumDigit) = 0 Then
                            Amount = Amount & ".0000000001"
                        End If

                        Origpart = CDbl(Microsoft.VisualBasic.Left(CStr(Amount), (InStr(1, CStr(Amount), ".") - 1)))
                        ' The tiny fraction added for the text extraction is removed before any
                        ' arithmetic.
                        If CDbl(NumDigit) = 0 Then Amount = Amount - 0.0000000001
                        ' Steps above 1 round down to the previous multiple: 123.40 with step 5
                        ' has remainder 3.40, so it gives "120.00". A zero remainder at the end
                        ' returns the whole part as it stands.
                        If MinRndLimit > 1 Then
                            Dim sngNearestDiv As String = Format(Amount / MinRndLimit, IIf(CDbl(NumDigit) = 0, "00.00", Roundstyle))
                            intIsItoken1 = CDbl(IIf(CDbl(Format(CDbl(Amount) - (Int(CDbl(sngNearestDiv)) * MinRndLimit), Roundstyle)) >= 1, 1, 0))
                            If intIsItoken1 <> 0 Then
                                RoundOffAmount = Format(Math.Round(Amount - (Amount Mod MinRndLimit), 0), Roundstyle)
                            Else
                                If InStr(1, sngNearestDiv, ".", vbTextCompare) Then
                                    RoundOffAmount = Format(MinRndLimit * (Int(CDbl(sngNearestDiv)) + IIf(CDbl(sngNearestDiv) - Int(CDbl(sngNearestDiv)) > 0, 0, 1)), Roundstyle)
                                Else
                                    RoundOffAmount = Format(Origpart, Roundstyle)
                                End If
                            End If
                            If CDbl(Format(CDbl(Amount) - (Int(CDbl(sngNearestDiv)) * MinRndLimit), Roundstyle)) = 0 Then
                                RoundOffAmount = Format(Origpart, Roundstyle)
                            End If
                        Else
                            'round down to the nearest divisor
                            Dim sngNearestDiv As String = Format(Amount / MinRndLimit, Roundstyle)
                            intIsItoken1 = CDbl("0." & Mid(CStr(Val(sngNearestDiv)), InStr(CStr(Val(sngNearestDiv)), ".") + 1, Len(sngNearestDiv) - InStr(CStr(Val(sngNearestDiv)), ".")))
                            If InStr(1, sngNearestDiv, ".", vbTextCompare) Then
                                ' Subtracting the negative step adds it, so the result is the
                                ' whole part when 0.NumDigit is at most the step, and the whole
                                ' part plus one step otherwise.
                                RoundOffAmount = Format(Origpart - IIf(Val("0." & NumDigit) <= MinRndLimit, 0, -MinRndLimit), Roundstyle)
                            End If
                        End If
                    ' Mode 4 is always remapped to 1 at the top, so this branch is never taken; a
                    ' mode outside 0 to 4 leaves the result as Nothing.
                    Case 4
                End Select

        End Select
    End Function
    Private Sub cmbStateCode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbStateCode.SelectedIndexChanged
        On Error Resume Next

        ' Totals are recomputed only when the user picks a state, not when code sets the combo.
        If ActiveControl.Name <> cmbStateCode.Name Then Exit Sub
        CALCTOTAL()

    End Sub
    Private Sub txtGSTNo_LostFocus(sender As Object, e As System.EventArgs) Handles txtGSTNo.LostFocus

        ' Leaving the GST number box recomputes totals unless the box is empty.
        If txtGSTNo.Text <> "" Then CALCTOTAL()


    End Sub

    Private Sub txtSearchVchNo_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub hideallpanels()

        ' Hides both the bill search panel and the print settings panel.
        panelsearch.Visible = False

        panelPrintSettings.Visible = False
    End Sub


    Private Sub DGVBillSearch_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub DGVBillSearch_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub


    Private Sub btnOKHold_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub BtnAllShow_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub btnCancelledShow_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub BtnHoldShow_Click(sender As System.Object, e As System.EventArgs)

    End Sub

End Class
