' The form rounds money amounts to formatted strings and recalculates totals when the state code
' or GST number changes. RoundOffAmount picks a mode: none, normal, up or down. It also takes a
' step size (MinRndLimit) and a number of decimal places. Normal rounding splits on the DCSApp
' Middle East currency flag into whole-unit or quarter-cent rules. Both event handlers call
' CALCTOTAL, each only under its own guard. On Error Resume Next in RoundOffAmount skips any
' failing statement, so variables keep their earlier values.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a string, "0" for a zero amount. The default mode 4 is rewritten to normal rounding,
    ''' so callers that omit the mode get two-place rounding with a 0.5 step.
    ''' </summary>
    Public Function RoundOffAmount(ByVal Amount As Double, Optional ByVal NoneNormalUpDown0123 As Integer = 4, Optional ByVal MinRndLimit As Double = 0, Optional ByVal DecPlc As Integer = 2) As String
        'NoneNormalUpDown0123->0-None,1-Normal,2-Up,3-Down.   DecPlc->no. of decimal Places.
        ' On Error Resume Next
        On Error Resume Next
        Dim RoundOffStr As String, NumLimit As String, RemAmt As String
        Dim WholeDigits As Double, BigAmtReminder As Double
        Dim AmtRoundUp As Long, AmtReminder As Long, AmtWholeQtn As Long
        Dim BigCents As Integer
        Dim KeepMinRndLimit As Double
        KeepMinRndLimit = MinRndLimit   'This statement should be first line of function
        ' A step of zero means a half-unit step.
        If MinRndLimit = 0 Then MinRndLimit = 0.5
        ' Builds the format pattern from DecPlc, e.g. 2 gives "#0.00" and 0 gives "#0".
        NumLimit = "#0" & IIf(DecPlc > 0, ".", "") & Replace(Space(DecPlc), " ", "0")
        ' Only the format and step are forced here; DecPlc itself stays as passed, so remainders
        ' below are still scaled by 10 ^ DecPlc.
        If NoneNormalUpDown0123 = 4 Then NoneNormalUpDown0123 = 1 : NumLimit = "#0.00" : MinRndLimit = ("0.50")
        If Amount = 0 Then
            RoundOffStr = 0
        Else
            ' Fractional part scaled to DecPlc digits, e.g. 12.34 with DecPlc 2 gives about 34.
            RemAmt = ((Val(Amount) - Int(Val(Amount))) * 10 ^ DecPlc)
            ' A whole amount with a step under 5 comes back unchanged.
            If MinRndLimit < 5 And RemAmt = 0 Then
                RoundOffStr = Amount
            Else
                Select Case NoneNormalUpDown0123
                    Case 0      'No Round Off
                        RoundOffStr = Format(Amount, NumLimit)
                    Case 1      'Normal Round Off
                        RemAmt = CStr((Val(Amount) - Int(Val(Amount))) * 10 ^ DecPlc)
                        ' The whole part is the text before the "." of the amount, e.g. 12.75
                        ' gives 12.
                        WholeDigits = CDbl(Strings.Left(Amount, InStr(1, Amount, ".", vbBinaryCompare) - 1))
                        If RemAmt = 0 Then
                            RoundOffStr = Amount
                        Else
                            ' Outside Middle East currencies the remainder is compared with 50,
                            ' half a unit at two places.
                            If mdlMain.DCSApp.BlnMiddleEastCurrency = False Then
                                ' A step below 1 rounds only above half, e.g. 12.51 gives 13.00
                                ' and 12.50 gives 12.00.
                                If MinRndLimit < 1 Then
                                    If RemAmt > 50 Then
                                        AmtRoundUp = "1"
                                    ElseIf RemAmt <= 50 Then
                                        AmtRoundUp = "0"
                                    ElseIf RemAmt = 50 Then
                                        AmtRoundUp = "0"
                                    End If
                                    RoundOffStr = Format((WholeDigits + AmtRoundUp), NumLimit)
                                ElseIf MinRndLimit = 1 Then
                                    If RemAmt > 50 Then
                                        AmtRoundUp = "1"
                                    ElseIf RemAmt <= 50 Then
                                        AmtRoundUp = "0"
                                    End If
                                    RoundOffStr = Format((WholeDigits + AmtRoundUp), NumLimit)
                                ElseIf MinRndLimit = 2 Then
                                    If RemAmt >= 50 Then
                                        AmtRoundUp = "1"
                                    ElseIf RemAmt < 50 Then
                                        AmtRoundUp = "0"
                                    End If
                                    RoundOffStr = Format((WholeDigits + AmtRoundUp), NumLimit)
                                Else
                                    ' Other steps only reformat the amount without rounding.
                                    RoundOffStr = Format(Amount, NumLimit)
                                End If
                            Else
                                ' Remainders already on a quarter (0, 25, 50, 75) are returned as
                                ' they are.
                                If RemAmt Mod 25 > 0 Then
                                    ' AmtReminder holds the cents within the unit, and AmtWholeQtn
                                    ' holds the hundreds above them.
                                    AmtReminder = (RemAmt Mod 100) : AmtWholeQtn = (RemAmt - AmtReminder)
                                    ' Cents 26–49 go to 50, below 25 go to 0, 50–74 go to 75, and
                                    ' above 75 go to 0 with one added to the whole part. So 12.30
                                    ' gives "12.50" and 12.60 gives "12.75".
                                    If (AmtReminder > 25 And AmtReminder < 50) = True Then
                                        BigCents = 50
                                    ElseIf AmtReminder < 25 Then
                                        BigCents = 0
                                    ElseIf AmtReminder > 75 Then
                                        BigCents = 0
                                    ElseIf AmtReminder < 75 Then
                                        BigCents = 75
                                    ElseIf AmtReminder > 75 Then
                                        BigCents = 0
                                    End If
                                    RoundOffStr = Format(0.0 + BigCents, "0#")
                                    If AmtReminder > 75 Then
                                        WholeDigits = WholeDigits + 1
                                    End If
                                    ' AmtWholeQtn plus the cents text is added as numbers before
                                    ' joining, so zero cents print as a single "0".
                                    RoundOffStr = WholeDigits & "." & (AmtWholeQtn + RoundOffStr)
                                Else
                                    RoundOffStr = Amount
                                End If
                            End If
                        End If
                    Case 2      'Round Off Up
                        Dim AmtQuotient As String
                        ' Converting to an integer makes the zero test below ignore floating-point
                        ' noise.
                        RemAmt = CInt((Val(Amount) - Int(Val(Amount))) * 10 ^ DecPlc)
                        ' A whole amount gets a tiny fraction so its text has a "." for the
                        ' whole-part extraction next.
                        If RemAmt = 0 Then Amount = (Amount & ".0000000001")
                        WholeDigits = CDbl(Strings.Left(Amount, InStr(1, Amount, ".", vbBinaryCompare) - 1))
                        ' For steps above 1, rounds up to the next multiple. E.g. 12.30 with step
                        ' 5 leaves 2.30 over 10, so 12.30 + 2.70 gives 15.00.
                        If MinRndLimit > 1 Then
                            AmtQuotient = Format(Amount / CDbl(MinRndLimit), NumLimit)
                            BigAmtReminder = IIf(CDbl(Format(Amount - (Int(AmtQuotient) * MinRndLimit), NumLimit)) >= 1, 1, 0)
                            If Not BigAmtReminder = 0 Then
                                RoundOffStr = Format(Amount + (MinRndLimit - (Amount - (Int(AmtQuotient) * MinRndLimit))), NumLimit)
                            Else
                                ' With less than one unit over a multiple, any fraction in the
                                ' quotient moves up to the next multiple.
                                If InStr(1, AmtQuotient, ".", vbTextCompare) > 0 Then
                                    RoundOffStr = Format(MinRndLimit * (Int(AmtQuotient) + IIf((AmtQuotient - Int(AmtQuotient)) > 0, 1, 0)), NumLimit)
                                Else
                                    RoundOffStr = Format(WholeDigits, NumLimit)
                                End If
                            End If
                        Else
                            ' For steps up to 1, the scaled remainder decides. With step 0.5,
                            ' 12.30 gives 12.50 and 12.70 gives 13.00.
                            AmtQuotient = Format(Amount / MinRndLimit, NumLimit)
                            BigAmtReminder = "0." & Mid(Val(AmtQuotient), InStr(CStr(Val(AmtQuotient)), ".", vbBinaryCompare) + 1, Len(AmtQuotient) - InStr(CStr(Val(AmtQuotient)), ".", vbBinaryCompare))
                            If InStr(1, AmtQuotient, ".", vbTextCompare) > 0 Then RoundOffStr = Format(WholeDigits + IIf((Val(RemAmt) / 10 ^ DecPlc) < MinRndLimit, MinRndLimit, (MinRndLimit * 2)), NumLimit)
                        End If
                    Case 3      'Round Off Down
                        Dim AmtQuotient As String
                        RemAmt = CInt((Val(Amount) - Int(Val(Amount))) * 10 ^ DecPlc)
                        If RemAmt = 0 Then Amount = (Amount & ".0000000001")
                        WholeDigits = CDbl(Strings.Left(Amount, InStr(1, Amount, ".", vbBinaryCompare) - 1))
                        If RemAmt = 0 Then Amount = Amount - 0.0000000001
                        If MinRndLimit > 1 Then
                            AmtQuotient = Format((Amount / MinRndLimit), IIf(RemAmt = 0, "00.00", NumLimit))
                            BigAmtReminder = IIf(CDbl(Format(Amount - (Int(AmtQuotient) * MinRndLimit), NumLimit)) >= 1, 1, 0)
                            If Not BigAmtReminder = 0 Then
                                ' Drops the remainder modulo the step, e.g. 12.30 with step 5
                                ' gives 10.00.
                                RoundOffStr = Format(Math.Round((Amount - (Amount Mod MinRndLimit)), 0), NumLimit)
                            Else
                                If InStr(1, AmtQuotient, ".", vbTextCompare) > 0 Then
                                    RoundOffStr = Format(MinRndLimit * (Int(AmtQuotient) + IIf((AmtQuotient - Int(AmtQuotient)) > 0, 0, 1)), NumLimit)
                                Else
                                    RoundOffStr = Format(WholeDigits, NumLimit)
                                End If
                            End If
                            ' A remainder that formats to zero falls back to the whole part.
                            If Format(Amount - (Int(AmtQuotient) * MinRndLimit), NumLimit) = 0 Then
                                RoundOffStr = Format(WholeDigits, NumLimit)
                            End If
                        Else
                            AmtQuotient = Format(Amount / MinRndLimit, NumLimit)
                            BigAmtReminder = "0." & Mid(Val(AmtQuotient), InStr(CStr(Val(AmtQuotient)), ".", vbBinaryCompare) + 1, Len(AmtQuotient) - InStr(CStr(Val(AmtQuotient)), ".", vbBinaryCompare))
                            ' A remainder at or below the step truncates to the whole part. Above
                            ' it, the step is added, e.g. 12.70 with step 0.5 gives 12.50.
                            If InStr(1, AmtQuotient, ".", vbTextCompare) > 0 Then RoundOffStr = Format(WholeDigits - IIf(((Val(RemAmt) / 10 ^ DecPlc) <= MinRndLimit), 0, (-MinRndLimit)), NumLimit)
                        End If
                    Case 4      'Do Nothing
                End Select
            End If
        End If
        Return RoundOffStr
    End Function
    Private Sub cmbStateCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStateCode.SelectedIndexChanged
        ' On Error Resume Next
        On Error Resume Next
        ' Recalculates only while the combo has focus, so selections changed from code while
        ' another control is focused trigger no total update.
        If Not Me.ActiveControl.Name = cmbStateCode.Name Then Exit Sub
        CALCTOTAL()
    End Sub
    Private Sub txtGSTNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGSTNo.LostFocus
        Try
            ' An empty GST number skips recalculation; errors from CALCTOTAL are shown in a
            ' message box rather than raised.
            If txtGSTNo.Text <> "" Then
                CALCTOTAL()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
    End Sub
End Class
