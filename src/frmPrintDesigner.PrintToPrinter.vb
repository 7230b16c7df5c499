Imports ZensaNo.DataManager
Imports ZensaNo.GeneralFunctions
Imports PJLControls

Partial Public Class frmPrintDesigner : Inherits System.Windows.Forms.Form

    Private Sub PrintToPrinter(ByVal blnThermal As Boolean)
        ' Will print complete contents of 'txtPrintPreview' to an actual printer
        ' and not the RAW printer (ESC-POS printers)
        ' 24-Oct-17: If blnThermal is true, the call back to print Thermal Style is used
        Dim prnString As String  ' This variable will hold the string to print to printer
        Dim FontString As String  ' this variable will hold font setting
        Dim SizeString As String  ' this variable will hold the character size setting
        Dim FontType As String
        Dim RomanCode As String
        Dim SanSeriffCode As String
        Dim FontSize As Integer

        On Error GoTo Error_Renamed

        If blnThermal = True Then thermal() : Exit Sub

        Dim intFeedLen As Integer = CInt(Val(txtReverseFeed.Text))
        Dim LineCt As Integer
        Dim LineString As String = ""
        Dim I As Long

        prnString = txtPrintPreview.Text
        LineCt = intFeedLen

        For I = 1 To CLng(Format(intFeedLen / 7 + 0.45, "#0"))
            If (LineCt - 7) > 0 Then
                LineString = LineString & Chr(27) & "j" & Chr(252)
                LineCt = LineCt - 7
            Else
                LineString = LineString & Chr(27) & "j" & Chr(36 * LineCt)
            End If
        Next

        FontType = Chr(27) & "x" & Chr(0) & Chr(27) & "x" & Chr(0)    ' Draft font
        RomanCode = Chr(27) & "x" & Chr(1) & Chr(27) & "k" & Chr(0)   ' Roman Font
        SanSeriffCode = Chr(27) & "x" & Chr(1) & Chr(27) & "k" & Chr(1)   ' Sans-Seriff Font

        If cboFontName.SelectedIndex = 0 Then 'Draft
            FontString = FontType
        ElseIf cboFontName.SelectedIndex = 1 Then ' sans seriff
            FontString = SanSeriffCode
        ElseIf cboFontName.SelectedIndex = 3 Then    ' none, the style will be determined by 
            FontString = ""
        Else ' default is Roman
            FontString = RomanCode
        End If


        FontSize = CInt(Val(cbofontSize.Text))
        If FontSize = 0 Then FontSize = 8
        ' the combobox has default for condensed as 8 cpi, for Compressed as 12 cpi and for
        ' enlarged as 2.5  cpi.
        If cbocondensednormal.SelectedIndex = 0 Then
            ' print choice between condensed or  normal
            ' next determine font size to be printed
            If Val(CStr(FontSize)) <= 8 Then
                ' condensed 
                SizeString = SizeString & Chr(27) & "M"

            ElseIf Val(CStr(FontSize)) = 10 Then
                SizeString = SizeString & Chr(27) & "P"

            ElseIf Val(CStr(FontSize)) = 12 Then
                SizeString = SizeString & Chr(27) & "g"

            End If
        Else
            If Val(CStr(FontSize)) <= 8 Then
                ' condensed 
                SizeString = SizeString & Chr(27) & "g"   '<< 15 

            ElseIf Val(CStr(FontSize)) = 10 Then
                SizeString = SizeString & Chr(27) & "M"

            ElseIf Val(CStr(FontSize)) = 12 Then
                SizeString = SizeString & Chr(27) & "P"

            End If

        End If


        prnString = Replace(prnString, "<BIG>", Chr(27) & Chr(18) & Chr(27) & Chr(14))
        If cbocondensednormal.SelectedIndex = 1 Then
            prnString = Replace(prnString, "</BIG>", Chr(27) & Chr(15))
        Else
            prnString = Replace(prnString, "</BIG>", (""))
            prnString = Replace(prnString, "<SML>", Chr(27) & Chr(15))
            prnString = Replace(prnString, "</SML>", Chr(27) & Chr(18))

        End If
        prnString = Replace(prnString, "<B>", eBoldCharOn)
        prnString = Replace(prnString, "</B>", Chr(27) & Chr(33) & Chr(0))

        prnString = Replace(prnString, "<DH>", Chr(27) & "M") 'Double High 
        prnString = Replace(prnString, "</DH>", Chr(27) & "M") ' Redundant, for clarity

        prnString = Replace(prnString, "<STRONG>", Chr(27) & "G")    ' Strong print
        prnString = Replace(prnString, "</STRONG>", Chr(27) & "H")  ' Strong print Off

        prnString = Replace(prnString, "<ITALIC>", Chr(27) & Chr(34))
        prnString = Replace(prnString, "</ITALIC>", Chr(27) & Chr(35))

        prnString = Replace(prnString, "<LINED>", Chr(27) & Chr(45)) ' underline text in Centronics printer only
        prnString = Replace(prnString, "</LINED>", Chr(27) & Chr(45)) ' underline cancel

        prnString = Replace(prnString, "<ROMAN>", RomanCode)
        prnString = Replace(prnString, "</ROMAN>", FontString)

        prnString = Replace(prnString, "<DRAFT>", FontType)
        prnString = Replace(prnString, "</DRAFT>", FontString)

        prnString = Replace(prnString, "<SANSERIF>", SanSeriffCode)
        prnString = Replace(prnString, "</SANSERIF>", FontString)

        prnString = Replace(prnString, "<CASHDRAWER>", Chr(27) & Chr(112) & "07y")
        prnString = Replace(prnString, "<CASHDRAWER1>", Chr(27) & Chr(112) & "07" & Chr(248))

        prnString = Replace(prnString, "<CUTPAPER>", vbCr & vbLf & vbCr & vbLf & Chr(27) & "i" & vbCr & vbLf)    ' Special Tag to Force CUT PAPER

        If Val(txtleftMargin.Text) > 0 Then
            prnString = Space(CInt(Val(txtleftMargin.Text))) & Replace(prnString, vbCr & vbLf, vbCr & vbLf & Space(CInt(Val(txtleftMargin.Text))))
        End If

        ' Send report
        Dim DBillString As String

        DBillString = LineString + Chr(27) + "@" & Chr(27) + "t" + Chr(1) & _
                    SizeString & FontString & IIf(cbocondensednormal.SelectedIndex = 1, Chr(15), Chr(18)) & _
                    prnString & Replace(Space(CInt(Val(txtForwardFeed.Text))), " ", vbCr & vbLf)  ' Send Forward Feed

        ' Send the Bill to the selected printer
        ' make sure the bill has atleast one item 
        If Trim(txtPrintPreview.Text) = "" Then
            MsgBox("No data is available to print. Make sure " & vbCrLf & "1) Item with qty is Present ", MsgBoxStyle.Exclamation)
            Exit Sub

        ElseIf cboActivePrinter.SelectedIndex >= 0 Then
            clsPrinter.RawPrinterHelper.SendStringToPrinter(cboActivePrinter.Text, DBillString)
        Else
            MsgBox("Please select an installed printer to print the Bill.", MsgBoxStyle.Information)

        End If

        On Error Resume Next
        Exit Sub

Error_Renamed:
        MsgBox(Err.Description, , "Print To printer")

    End Sub

    ''' <summary>
    ''' Function to find a string in a string, to determine String <Leading Spaces> ending string
    ''' </summary>
    Function FindReplaceString(ByVal FindString As String, ByVal basestring As String) As String
        Dim Start As Long
        Dim intChar As Long
        Dim ch As String
        Dim SpaceCount As Long
        Dim CloseBrace As String

        Dim TempString As String
        TempString = basestring

        ' the next section of code will remove all tags to determine the starting position.
        TempString = Replace(TempString, "<BIG>", Space(Len("<BIG>")))
        TempString = Replace(TempString, "</BIG>", Space(Len("</BIG>")))

        TempString = Replace(TempString, "<SML>", Space(Len("<SML>")))
        TempString = Replace(TempString, "</SML>", Space(Len("</SML>")))

        TempString = Replace(TempString, "<B>", Space(Len("<B>")))
        TempString = Replace(TempString, "</B>", Space(Len("</B>")))

        TempString = Replace(TempString, "<DH>", Space(Len("<DH>"))) 'Double High 
        TempString = Replace(TempString, "</DH>", Space(Len("</DH>"))) ' Redundant, for clarity

        TempString = Replace(TempString, "<STRONG>", Space(Len("<STRONG>")))   ' Strong print
        TempString = Replace(TempString, "</STRONG>", Space(Len("</STRONG>"))) ' Strong print Off

        TempString = Replace(TempString, "<ITALIC>", Space(Len("<ITALIC>")))
        TempString = Replace(TempString, "</ITALIC>", Space(Len("</ITALIC>")))

        TempString = Replace(TempString, "<LINED>", Space(Len("<LINED>"))) ' underline text in Centronics printer only
        TempString = Replace(TempString, "</LINED>", Space(Len("</LINED>"))) ' underline cancel

        TempString = Replace(TempString, "<ROMAN>", Space(Len("<ROMAN>")))
        TempString = Replace(TempString, "</ROMAN>", Space(Len("</ROMAN>")))

        TempString = Replace(TempString, "<DRAFT>", Space(Len("<DRAFT>")))
        TempString = Replace(TempString, "</DRAFT>", Space(Len("</DRAFT>")))

        TempString = Replace(TempString, "<SANSERIF>", Space(Len("<SANSERIF>")))
        TempString = Replace(TempString, "</SANSERIF>", Space(Len("</SANSERIF>")))

        'Find starting point
        Start = InStr(1, TempString, FindString)
        If Start = 0 Then Return FindString

        'found, fetch from start to ending of string
        SpaceCount = 0

        For intChar = (Start + Len(FindString)) To Len(basestring)

            'Search for the endof tag
            ch = Mid(TempString, CInt(intChar), 1)
            If (ch <> "]" And ch = " ") Then
                SpaceCount = SpaceCount + 1
            ElseIf ch = "<" Or ch = vbCr Then ' Also treat a carriage return as break char
                'No leading spaces,
                SpaceCount = 0 ' reset Space count
                Exit For
            ElseIf ch = "]" Then
                CloseBrace = "]"
                Exit For
            End If
        Next

        Return FindString & Space(SpaceCount) & CloseBrace

    End Function

End Class
