' Sets up the print designer form and loads one print scheme into it, where a scheme is a design
' text plus a settings string. SetformType is the entry point. It stores the voucher and scheme
' ids, reads DesignData and ReportData from tblReportXML, and falls back to a built-in settings
' string and a GetDefaultSchemes layout when both are empty. It then parses the settings into the
' controls, rebuilds the printer list and can show a preview. GetDefaultSchemes reads
' MParentVchtypeID and the cboprintType selection, so both must be set before it runs. A user
' close only hides the form, so the same instance and its control values carry over between
' SetformType calls.
Imports System.Drawing.Printing
Partial Public Class frmPrintDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the text contains "[", the result is myleft applied to the text and the 1-based
    ''' position of the first "&gt;". InStr gives 0 when there is no "&gt;". Without a "[", the text
    ''' is returned unchanged.
    ''' </summary>
    Private Function getTreeTag(trvSelectedItemText As String) As String
        Dim lblInnerText As String = ""
        If InStr(1, trvSelectedItemText, "[") > 0 Then
            Return myleft(trvSelectedItemText, InStr(1, trvSelectedItemText, ">"))
        End If
        Return trvSelectedItemText
    End Function

    Private Sub frmPrintDesigner_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A close started by the user is cancelled and the form is hidden instead, so the instance
        ' stays alive for the next SetformType call. Any other close reason lets the form close
        ' normally.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmPrintDesigner_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F6 runs the print button handler directly and passes Nothing as the event arguments,
        ' then stops so no other key check runs.
        If e.KeyCode = Keys.F6 Then
            btnprint_Click(sender, Nothing)
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through Close, so FormClosing decides whether the form is hidden or
            ' actually closed.
            Me.Close()
        End If
    End Sub

    Private Sub frmPrintDesigner_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim LTop As Single = (frmMDIParent.ClientSize.Width - Me.Width - 200) / 2
            Dim LLeft As Single = (frmMDIParent.ClientSize.Height - Me.Height - 200) / 2
            ' The form is moved to the top-left of its container and shrunk by 200 pixels in each
            ' dimension.
            Me.SetBounds(0, 0, Me.Width - 200, Me.Height - 200)

            Me.MdiParent = frmMDIParent
            Me.Icon = frmMDIParent.Icon
            Dim c As New WindowStyles()
            c.changewindowColor(Me)
            ' The preview, design and ruler all use the same monospaced font, so characters line
            ' up by column across the three controls.
            txtPrintPreview.Font = New Font("Courier New", 10, FontStyle.Bold)
            txtDesign.Font = New Font("Courier New", 10, FontStyle.Bold)
            lblRuler.Font = New Font("Courier New", 10, FontStyle.Bold)
            txtPrintPreview.BackColor = Color.WhiteSmoke
            tabSettings.Visible = False
            ' Setting the first column to an absolute width of 1 pixel collapses it while keeping
            ' it in the layout.
            TableLayoutPanelDCS1.ColumnStyles(0).SizeType = SizeType.Absolute
            TableLayoutPanelDCS1.ColumnStyles(0).Width = 1
        Catch ex As Exception
            MsgBox(ex.Message, , "PRINT DESIGNER LOAD")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a built-in design text when a scheme has no stored design. The result is untyped, so
    ''' it is returned as Object. The print type picks a narrow or a wide invoice layout, and parent
    ''' voucher types 7 to 10 then replace that choice.
    ''' </summary>
    Private Function GetDefaultSchemes()
        Dim strDefaultDesign

        ' This depends on the item order in cboprintType. It reads whatever type is selected when
        ' called; for a new scheme SetformType applies the default printerType before calling this.
        If cboprintType.SelectedIndex = 0 Then
            ' This is the narrow layout, about 56 characters wide, used for index 0. It wraps the
            ' table in SML tags and ends with a CUTPAPER tag.
            strDefaultDesign = "         <BIG>DEMO COMPANY</BIG>" & vbNewLine & _
                  "                 ADDRESS" & vbNewLine & _
                  "                MOBILE NO." & vbNewLine & _
                  "               <N>RETAIL INVOICE" & vbNewLine & _
                  "<L>" & vbNewLine & _
                  "Invoice No:<InvNo>    Date:<InvDate>              ]" & vbNewLine & _
                  "<SML>" & vbNewLine & _
                  "________________________________________________________" & vbNewLine & _
                  "SlNo  ItemName                  Qty  Rate   Tax   Total" & vbNewLine & _
                  "________________________________________________________" & _
                  "<TABLE>" & vbNewLine & _
                  "SlNo>  ItemName                >Qty >  Rate > TaxAmt>NetVal >" & vbNewLine & _
                  "________________________________________________________" & vbNewLine & _
                  "                               <QtyTotal>        <NetAmount>" & vbNewLine & _
                  "========================================================" & vbNewLine & _
                  "</SML>" & vbNewLine & _
                  "<TaxSplit>   " & vbNewLine & _
                  "<L>" & vbNewLine & _
           " Discount    : <Discount>" & vbNewLine & _
           " CashDiscount: <CashDiscount>" & vbNewLine & _
           " OtherExpense: <OtherExpense>" & vbNewLine & _
           " RoundOff    : <RoundOFF> </L>" & _
           "'" & vbNewLine & _
           " <B>BillAmount : <BillAmt></B>" & vbNewLine & _
           "<InWords>                                           ]" & vbNewLine & _
            "=========================================" & vbNewLine & _
            "</L>" & vbNewLine & _
            "<CUTPAPER>"
        Else
            ' This is the wide layout, about 96 columns, used for every other print type. It adds
            ' page number, party, batch and taxable columns, and has no CUTPAPER tag.
            strDefaultDesign = _
           "      <BIG>DEMO COMPANY</BIG>                      <PageNo>" & vbNewLine & _
            "                                      MOBILE NO., EMAIL ID" & vbNewLine & _
                                "                                     <BIG>RETAIL INVOICE</BIG>  " & vbNewLine &
                                "                                              <MOP>                                 " & vbNewLine & _
                                "Invoice No :<InvNo>                                            Date :<InvDate> ] - <BillTime> " & vbNewLine & _
                                "Party Name :<Party>            ]                               Place of Sale : <StateCode>" & vbNewLine & _
                                "Party Address :<PartyAddress>               ]                  " & vbNewLine & _
                                "Party GSTIN :<PARTYGSTIN>" & vbNewLine & _
                              "________________________________________________________________________________________________" & vbNewLine & _
                              "SlNo ItemName                            Batch    Qty   Rate     Tax    TaxAmt  Taxable    Total" & vbNewLine & _
                              "________________________________________________________________________________________________" & _
                                "<TABLE>" & vbNewLine & _
                              "SlNo>  ItemCode                           >BatchCode>Qty>    Rate >TaxPer> TaxAmt  >GrossVal  >NetVal   >" & vbNewLine & _
                              "________________________________________________________________________________________________" & vbNewLine & _
                              "                                                   <QtyTotal>           <TaxAmt> <Taxable><NetAmount>" & vbNewLine & _
                              "================================================================================================" & vbNewLine & _
                              "<TaxSplit>                                                             " & vbNewLine & _
                              "                                                                        Discount    : <Discount>" & vbNewLine & _
                              "                                                                        CashDiscount: <CashDiscount>" & vbNewLine & _
                              "                                                                        OtherExpense: <OtherExpense>" & vbNewLine & _
                              "                                                                        RoundOff    : <RoundOFF> " & vbNewLine & _
                              "                                                                        BillAmountn :<BIG><BillAmt></BIG>" & vbNewLine & _
                              "<UserNarration>                                                    ] " & vbNewLine & _
                              "================================================================================================" & vbNewLine & _
                              "<InWords>                                                               ]" & vbNewLine & _
                              "                                                                            Authorised Signatory " & vbNewLine & _
                             "powered by www.vendor.example"
        End If

        ' This check runs after the print-type choice, so parent voucher types 7, 8, 9 and 10
        ' always get this ledger and amount layout, whatever the print type is.
        Select Case MParentVchtypeID
            Case 7, 8, 9, 10
                strDefaultDesign = _
                                     "                                       <BIG>DEMO COMPANY</BIG>                    " & vbNewLine & _
                                     "                      MOBILE NO., EMAIL ID" & vbNewLine & _
                                     "                     <BIG>RETAIL INVOICE</BIG>" & vbNewLine &
                                     "                                              <MOP>                                 " & vbNewLine & _
                                     "Invoice No :<InvNo>                                            Date :<InvDate> ] - <BillTime> " & vbNewLine & _
                                     "Party Name :<Party>            ]                               Place of Sale : <StateCode> " & vbNewLine & _
                                     "Party Address :<PartyAddress>               ]                  " & vbNewLine & _
                                     "Party GSTIN :<PARTYGSTIN>" & vbNewLine & _
                                   "________________________________________________________________________________________________" & vbNewLine & _
                                   "SlNo                      LEDGER NAME               AMOUNT                        " & vbNewLine & _
                                   "________________________________________________________________________________________________" & _
                                     "<TABLE>" & vbNewLine & _
                                   "SlNo                      >  LAliasName           >   Total>          ]" & vbNewLine & _
                                   "________________________________________________________________________________________________" & vbNewLine & _
                                   "" & vbNewLine & _
                                   "================================================================================================" & vbNewLine & _
                                   "                       OUTSTANDING AMOUNT :<OutStanding>                                                         " & vbNewLine & _
                                   "" & vbNewLine & _
                                   "<UserNarration>                                                    ] " & vbNewLine & _
                                   "================================================================================================" & vbNewLine & _
                                   "<InWords>                                                               ]" & vbNewLine & _
                                   "                                                                            Authorised Signatory  " & vbNewLine & _
                                  "powered by www.vendor.example"
        End Select
        ' The Select Case has no Case Else, so parent types other than 7 to 10 keep the layout
        ' chosen by print type.
        Return strDefaultDesign
    End Function

    ''' <summary>
    ''' The parameters are stored in fields first, because GetDefaultSchemes and LoadTree read
    ''' MParentVchtypeID. Every step runs inside one Try, so the first exception shows a message box
    ''' and skips all the steps after it.
    ''' </summary>
    Public Sub SetformType(ByVal ParentVchtypeID As Long, ByVal PrintSchemeID As Long, ByVal vchtypeID As Long, ByVal PrintSchemeName As String, ByVal Blnshowpreview As Boolean, blnDirectPRint As Boolean)
        Try
            MParentVchtypeID = ParentVchtypeID
            MprintSchemeID = PrintSchemeID
            mVchtypeID = vchtypeID
            mPrintSchemeName = PrintSchemeName
            Dim RS As New sqlControl()
            RS.Open("Select * from tblReportXML where ReportID=" & PrintSchemeID)
            Dim ReportData As String = ""
            ' Only the first matching row is read. With no row, txtDesign is cleared so the
            ' defaults below apply.
            If Not RS.eof Then
                txtDesign.Text = RS.Item("DesignData")
                ReportData = RS.Item("ReportData")
            Else
                txtDesign.Text = ""
            End If
            ' Every call resets the design box to 8-point regular, replacing the 10-point bold
            ' font that Load applies.
            txtDesign.Font = New Font("Courier New", 8, FontStyle.Regular)
            ' The concatenation is empty only when both stored fields are empty. For example, a
            ' row with a design but an empty ReportData skips the defaults and parses no settings,
            ' so the setting controls keep whatever values they already hold.
            If txtDesign.Text & ReportData = "" Then
                ' This string ends with an empty ActivePrinter value, so no stored printer is
                ' found and the system default printer gets selected further down.
                ReportData = "BLNDescription=False//BLNSLNOUNDER=False//LeftMargin=0//ColumnWidth=1//ItemLine=22//FooterLInes=2//reverseFeed=2//" &
                      "ForwardFeed=2//printCopies=2//CharWidth=2//FontName=DRAFT//FontSize=8//BlnNormal=CONDENSED//printerType=DOTMATRIX//ActivePrinter=//"
                ' The print type is set before GetDefaultSchemes runs, so its SelectedIndex check
                ' sees DOTMATRIX.
                cboprintType.Text = "DOTMATRIX"
                txtDesign.Text = GetDefaultSchemes()

            End If
            'Following code is to load setting data
            Dim lineStr1() As String = Split(ReportData, "//")
            Dim linedata() As String
            Dim labelone As String = ""
            Dim strStoredPrinter As String = ""
            Dim i As Long
            ' The loop stops one element short because the trailing "//" leaves an empty last
            ' element. For example, "A=1//B=2//" splits into "A=1", "B=2" and "", so indexes 0 and
            ' 1 are read. An empty ReportData gives one element and no passes. A string without
            ' the final "//" loses its last pair.
            For i = 0 To UBound(lineStr1) - 1
                ' Only the text before the second "=" is kept as the value. A segment with no "="
                ' makes linedata(1) raise an error, which ends the whole load at the Catch.
                linedata = Split(lineStr1(i), "=")

                ' Keys are matched by exact, case-sensitive text, and unknown keys are ignored.
                Select Case linedata(0)
                    Case "BLNDescription"
                        ' The save writes True or False; a numeric 1 also checks the box.
                        chkShowDescription.Checked = IIf(Val(linedata(1)) = 1 Or linedata(1) = "True", True, False)
                    Case "BLNSLNOUNDER"
                        chkShowSerialNo.Checked = IIf(Val(linedata(1)) = 1 Or linedata(1) = "True", True, False)
                    Case "LeftMargin"
                        ' Val turns the value into a number before it reaches the text box. "22"
                        ' stays 22, while non-numeric text such as "abc" becomes 0.
                        txtleftMargin.Text = Val(linedata(1))
                    Case "ColumnWidth"
                        txtColumnWidth.Text = Val(linedata(1))
                    Case "ItemLine"
                        txtItemLines.Text = Val(linedata(1))
                    Case "FooterLInes"
                        txtFooterLInes.Text = Val(linedata(1))
                    Case "reverseFeed"
                        txtReverseFeed.Text = Val(linedata(1))
                    Case "ForwardFeed"
                        txtForwardFeed.Text = Val(linedata(1))
                    Case "printCopies"
                        txtprintCopies.Text = Val(linedata(1))
                    Case "CharWidth"
                        txtCharwidth.Text = Val(linedata(1))
                    Case "FontName"
                        cboFontName.Text = linedata(1)
                    Case "FontSize"
                        cbofontSize.Text = Val(linedata(1))
                    Case "BlnNormal"
                        cbocondensednormal.Text = linedata(1)
                    Case "printerType"
                        ' A stored printerType replaces the DOTMATRIX set for new schemes. This
                        ' happens after any default design has already been chosen.
                        cboprintType.Text = linedata(1)
                    Case "ActivePrinter"
                        cboActivePrinter.Text = (linedata(1))
                        ' The name is kept apart from the combo because the item list is cleared
                        ' below. The placeholder is removed here, so a stored
                        ' "<SystemDefaultPrinter>" becomes empty and leads to selecting the actual
                        ' default printer instead.
                        strStoredPrinter = Replace(linedata(1), "<SystemDefaultPrinter>", "")
                End Select
            Next i

            LoadTree(MParentVchtypeID)

            'Code to add and select the Default Active Printer name in the list
            Dim strDefaultPrinter As String
            Dim DefaultPrinterIndex As Integer = -1
            ' The list is rebuilt on every call, which drops the text set while parsing.
            ' strStoredPrinter re-applies that text afterwards.
            cboActivePrinter.Items.Clear()
            For i = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                strDefaultPrinter = Drawing.Printing.PrinterSettings.InstalledPrinters(i)
                ' The installed printers are added in the order the system reports them, with each
                ' name also passed as the item value.
                cboActivePrinter.AddItem(strDefaultPrinter, 0, strDefaultPrinter, -1)
                Dim MyPrinterSettings = New PrinterSettings With {.PrinterName = strDefaultPrinter}
                If MyPrinterSettings.IsDefaultPrinter = True Then
                    ' Items.Count minus one, read after the add, records the position of the
                    ' default printer in the list. It stays -1 if no printer reports itself as the
                    ' default.
                    DefaultPrinterIndex = cboActivePrinter.Items.Count - 1
                End If
            Next i
            ' The placeholder entry is added after every real printer, so it is always the last
            ' item.
            cboActivePrinter.AddItem("<SystemDefaultPrinter>", 0, 1, -1)
            ' A stored printer name takes priority over the default. Otherwise the default printer
            ' is selected only when one was found, and when neither applies nothing is selected.
            If strStoredPrinter <> "" Then
                cboActivePrinter.Text = strStoredPrinter
            ElseIf cboActivePrinter.Items.Count > 0 And DefaultPrinterIndex >= 0 Then
                cboActivePrinter.SelectedIndex = DefaultPrinterIndex
            End If

            If Blnshowpreview Then
                ' The preview is built from the values just loaded, and then the second tab is
                ' shown.
                ShowPreview()
                tabPreview.SelectedIndex = 1
            End If
        Catch ex As Exception
            ' The message box caption names this routine, so errors here can be told apart from
            ' load errors.
            MsgBox(ex.Message, , " printDesigner Setformtype ")
        End Try
    End Sub

End Class
