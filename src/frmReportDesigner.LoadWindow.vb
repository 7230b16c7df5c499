' LoadWindow prepares the report designer form for one report. It stores the caller's arguments in
' form fields and rebuilds a design XML file in the Report folder, taking it from an imported XML
' file or from the tblreportxml row that matches the report name and voucher type. It copies saved
' settings into the dgvSettings grid and fills the header and footer checklists with the field
' entries for the report type. It then lays out the three panels and restores control properties
' from the design file. Order matters: the design file is written before
' ControlManager.RestoreProperties reads it, and the controls are placed before their properties
' are restored.
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportDesigner
    Inherits Form

    ''' <summary>
    ''' Returns True when the whole load succeeds; an exception that reaches the outer handler shows
    ''' a message and returns False, which can leave the form partly loaded. ImportFile, when given,
    ''' is read into a DataSet, and its first table supplies the design row instead of the database.
    ''' </summary>
    Public Async Function LoadWindow(sql As String, ReportType As String, VchtypeID As Integer, ReportName As String, blnNew As Boolean, params As List(Of ReportParameter), Optional ImportFile As String = "", Optional NoOfItems As Integer = 1) As Task(Of Boolean)
        Try
            ' The arguments are copied into form-level fields before anything else runs. sql is
            ' stored in mSQL and is also passed directly to PlaceItemControls further down.
            mReportName = ReportName
            mblnNew = blnNew
            mReportType = ReportType
            mparams = params
            mSQL = sql
            mVchtypeID = VchtypeID
            mNoOfItems = NoOfItems

            ' Called here and again after layout, once the report fields have been set.
            SetMyCaption()

            Dim FileContents As String
            Dim dt As New DataTable

            ' Creates the Report folder if it is missing, so the design file can be written into
            ' it below.
            If IO.Directory.Exists(Application.StartupPath & "\Report") = False Then IO.Directory.CreateDirectory(Application.StartupPath & "\Report")
            ' Example: ReportName "Invoice.rdlc" gives "<StartupPath>\Report\Invoice.xml". Replace
            ' removes ".rdlc" wherever it occurs, and a name without it simply gets ".xml"
            ' appended.
            FileNameDesign = Application.StartupPath & "\Report\" & Replace(mReportName, ".rdlc", "") & ".xml"

            ' Removes any design file left by an earlier load. If no design row is found below, no
            ' file is written, so an old layout is not restored by mistake.
            If File.Exists(FileNameDesign) Then File.Delete(FileNameDesign)

            ' If ImportFile names a missing file, dt stays empty and no design is loaded. An XML
            ' file that yields no tables makes Tables(0) throw, which is caught by the outer
            ' handler.
            If ImportFile <> "" Then
                If File.Exists(ImportFile) Then
                    Dim ds As New DataSet
                    ds.ReadXml(ImportFile)
                    dt = ds.Tables(0)
                End If
            End If
            ' The block runs for an existing report or for any import. A new report with no import
            ' skips loading, and the grid keeps its current values.
            If mblnNew = False Or ImportFile <> "" Then
                Dim da As New sqlControl
                Dim intReportID As Integer
                If ImportFile = "" Then
                    ' Single quotes in the name are doubled, so "Ram's Bill" becomes 'Ram''s
                    ' Bill'. The voucher type id is an Integer appended as is.
                    da.Open("Select * from tblreportxml where reportname='" & Replace(ReportName, "'", "''") & "' and vchtypeid=" & mVchtypeID)
                    dt = da.sqlDT
                    ' intReportID becomes the key for image lookups below. It is 0 when no row
                    ' matches, and it also stays 0 on the import path because the query is
                    ' skipped.
                    If Not da.eof() Then
                        intReportID = da("ReportID")
                    Else
                        intReportID = 0
                    End If

                End If
                Dim dr As DataRow
                ' Only the first row is used if several rows match. On the database path dt is the
                ' same table as da.sqlDT, so both branches read row 0 of the loaded data.
                If dt.Rows.Count > 0 Then
                    If ImportFile = "" Then
                        dr = da.sqlDT.Rows(0)
                    Else
                        dr = dt.Rows(0)
                    End If
                    ' The row must have a DesignData column. A DBNull value there cannot convert
                    ' to String, so the exception goes to the outer handler.
                    FileContents = dr("DesignData")
                    ' Awaited, so the file is fully written before RestoreProperties reads it
                    ' later in this method.
                    Await WriteTextAsync(FileNameDesign, FileContents)
                    Dim intCount As Integer
                    Dim blnRes As Boolean
                    ' Column 2 of each grid row holds a key, and column 1 receives the loaded
                    ' value. Rows whose key cell is Nothing are skipped.
                    For intCount = 0 To dgvSettings.RowCount - 1
                        If dgvSettings.Item(2, intCount).Value Is Nothing = False Then
                            Try
                                ' Rows 21 to 32 inclusive (twelve rows) are loaded as images;
                                ' every other row is read as text from the design row. Example
                                ' image key: report "Invoice.rdlc", voucher type 5 and key
                                ' "HImage1" give "Invoice.rdlc5_HImage1", because mReportName
                                ' keeps its extension here.
                                If intCount >= 21 And intCount <= 32 Then
                                    ' Clears the picture box first, so an image from an earlier
                                    ' row is not copied into this row if the call below sets no
                                    ' image.
                                    picTemp.Image = Nothing
                                    blnRes = RetriveBinaryImage(intReportID, mReportName & mVchtypeID & "_" & dgvSettings.Item(2, intCount).Value, "ReportDesigner", picTemp)
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
                                    ' The image, or Nothing, ends up in the grid cell.
                                    dgvSettings.Item(1, intCount).Value = picTemp.Image
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
                                Else
                                    ' The key in column 2 names a column of the design row. A key
                                    ' with no matching column throws and is handled by the catch
                                    ' below, while DBNull becomes an empty string through
                                    ' ToString.
                                    dgvSettings.Item(1, intCount).Value = dr.Item(dgvSettings.Item(2, intCount).Value.ToString()).ToString
                                End If

                            Catch ex As Exception
                                ' A failure is reported for that row only, and the loop goes on to
                                ' the next row, so one bad setting does not stop the load.
                                MsgBox(ex.Message, MsgBoxStyle.Information)
                                Continue For
                            End Try
                        End If
                    Next
                End If
            End If

            ' Both lists are cleared so that calling LoadWindow again does not duplicate entries.
            ' Any report type not matched below leaves both lists empty.
            chkHeader.Items.Clear()
            chkFooter.Items.Clear()
            Select Case mReportType
                Case "Sales"
                    ' Each entry passes a name, 0 and a text. For Sales most texts wrap the name
                    ' in angle brackets, Date and Time map to ExecDate and ExecTime, and PageNo
                    ' joins two tokens with "@@ / @@".
                    chkHeader.AddItem("CompanyName", 0, "<CompanyName>")
                    chkHeader.AddItem("CompanyAddress", 0, "<CompanyAddress>")
                    chkHeader.AddItem("Date", 0, "<ExecDate>")
                    chkHeader.AddItem("Time", 0, "<ExecTime>")
                    chkHeader.AddItem("PrintCopy", 0, "<PrintCopy>")
                    chkHeader.AddItem("PageNo", 0, "<PageNo>@@ / @@<TotalPages>")
                    chkHeader.AddItem("ReportName", 0, "<ReportName>")
                    chkHeader.AddItem("ReportCriteria", 0, "<ReportCriteria>")
                    chkHeader.AddItem("PartyAddress", 0, "<PartyAddress>")
                    chkHeader.AddItem("Party", 0, "<Party>")
                    chkHeader.AddItem("GStType", 0, "<GStType>")
                    chkHeader.AddItem("PartyCode", 0, "<PartyCode>")
                    chkHeader.AddItem("MobileNo", 0, "<MobileNo>")
                    chkHeader.AddItem("email", 0, "<email>")
                    chkHeader.AddItem("PARTYGSTIN", 0, "<PARTYGSTIN>")
                    chkHeader.AddItem("StateCode", 0, "<StateCode>")
                    chkHeader.AddItem("BillType", 0, "<BillType>")
                    chkHeader.AddItem("PriceList", 0, "<PriceList>")
                    chkHeader.AddItem("Costcentre", 0, "<Costcentre>")
                    chkHeader.AddItem("AGENT", 0, "<AGENT>")
                    chkHeader.AddItem("InvNoBarcodeH", 0, "<InvNoBarcodeH>")
                    chkHeader.AddItem("InvNo", 0, "<InvNo>")
                    chkHeader.AddItem("InvDate", 0, "<InvDate>")
                    chkHeader.AddItem("BillTime", 0, "<BillTime>")
                    chkHeader.AddItem("MOP", 0, "<MOP>")
                    chkHeader.AddItem("Taxmode", 0, "<Taxmode>")
                    chkHeader.AddItem("SalesMan", 0, "<SalesMan>")
                    chkHeader.AddItem("DeliveryDetails", 0, "<DeliveryDetails>")
                    chkHeader.AddItem("DespatchDetails", 0, "<DespatchDetails>")
                    chkHeader.AddItem("termsOfDelivery", 0, "<termsOfDelivery>")
                    ' Header1 to Header4 use their own names as text, while Header5 to Header30
                    ' start with an empty text.
                    chkHeader.AddItem("Header1", 0, "Header1")
                    chkHeader.AddItem("Header2", 0, "Header2")
                    chkHeader.AddItem("Header3", 0, "Header3")
                    chkHeader.AddItem("Header4", 0, "Header4")
                    chkHeader.AddItem("Header5", 0, "")
                    chkHeader.AddItem("Header6", 0, "")
                    chkHeader.AddItem("Header7", 0, "")
                    chkHeader.AddItem("Header8", 0, "")
                    chkHeader.AddItem("Header9", 0, "")
                    chkHeader.AddItem("Header10", 0, "")
                    chkHeader.AddItem("Header11", 0, "")
                    chkHeader.AddItem("Header12", 0, "")
                    chkHeader.AddItem("Header13", 0, "")
                    chkHeader.AddItem("Header14", 0, "")
                    chkHeader.AddItem("Header15", 0, "")
                    chkHeader.AddItem("Header16", 0, "")
                    chkHeader.AddItem("Header17", 0, "")
                    chkHeader.AddItem("Header18", 0, "")
                    chkHeader.AddItem("Header19", 0, "")
                    chkHeader.AddItem("Header20", 0, "")
                    chkHeader.AddItem("Header21", 0, "")
                    chkHeader.AddItem("Header22", 0, "")
                    chkHeader.AddItem("Header23", 0, "")
                    chkHeader.AddItem("Header24", 0, "")
                    chkHeader.AddItem("Header25", 0, "")
                    chkHeader.AddItem("Header26", 0, "")
                    chkHeader.AddItem("Header27", 0, "")
                    chkHeader.AddItem("Header28", 0, "")
                    chkHeader.AddItem("Header29", 0, "")
                    chkHeader.AddItem("Header30", 0, "")
                    ' The four header image entries use their own names as text.
                    chkHeader.AddItem("HImage1", 0, "HImage1")
                    chkHeader.AddItem("HImage2", 0, "HImage2")
                    chkHeader.AddItem("HImage3", 0, "HImage3")
                    chkHeader.AddItem("HImage4", 0, "HImage4")

                    ' The Sales footer adds tax totals, discount and payment-mode amounts, and
                    ' balance entries to the slots that follow.
                    chkFooter.AddItem("InvNoBarcodeF", 0, "<InvNoBarcodeF>")
                    chkFooter.AddItem("GrossAmt", 0, "<GrossAmt>")
                    chkFooter.AddItem("ItemDiscountTotal", 0, "<ItemDiscountTotal>")
                    chkFooter.AddItem("TaxAmt", 0, "<TaxAmt>")
                    chkFooter.AddItem("Taxable", 0, "<Taxable>")
                    chkFooter.AddItem("NonTaxable", 0, "<NonTaxable>")
                    chkFooter.AddItem("CGSTTotal", 0, "<CGSTTotal>")
                    chkFooter.AddItem("SGSTTotal", 0, "<SGSTTotal>")
                    chkFooter.AddItem("IGSTTotal", 0, "<IGSTTotal>")
                    chkFooter.AddItem("FloodCessTot", 0, "<FloodCessTot>")
                    chkFooter.AddItem("NetAmount", 0, "<NetAmount>")
                    chkFooter.AddItem("OtherExpense", 0, "<OtherExpense>")
                    chkFooter.AddItem("UserNarration", 0, "<UserNarration>")
                    chkFooter.AddItem("DiscPer", 0, "<DiscPer>")
                    chkFooter.AddItem("Discount", 0, "<Discount>")
                    chkFooter.AddItem("CashDiscount", 0, "<CashDiscount>")
                    chkFooter.AddItem("RoundOFF", 0, "<RoundOFF>")
                    chkFooter.AddItem("EffectiveDate", 0, "<EffectiveDate>")
                    chkFooter.AddItem("Savings", 0, "<Savings>")
                    chkFooter.AddItem("CardAmount", 0, "<CardAmount>")
                    chkFooter.AddItem("CardNotes", 0, "<CardNotes>")
                    chkFooter.AddItem("CreditAmount", 0, "<CreditAmount>")
                    chkFooter.AddItem("BankTransferAmount", 0, "<BankTransferAmount>")
                    chkFooter.AddItem("ChequeAmount", 0, "<ChequeAmount>")
                    chkFooter.AddItem("WalletsAmount", 0, "<WalletsAmount>")
                    chkFooter.AddItem("Cash", 0, "<Cash>")
                    chkFooter.AddItem("BalanceAmount", 0, "<BalanceAmount>")
                    chkFooter.AddItem("Outstanding", 0, "<Outstanding>")
                    chkFooter.AddItem("CustomerPoints", 0, "<CustomerPoints>")
                    chkFooter.AddItem("CashDesk", 0, "<CashDesk>")
                    chkFooter.AddItem("SlNoTot", 0, "<SlNoTot>")
                    chkFooter.AddItem("RefNo", 0, "<RefNo>")
                    chkFooter.AddItem("BillAmt", 0, "<BillAmt>")
                    chkFooter.AddItem("ReturnAmt", 0, "<ReturnAmt>")
                    chkFooter.AddItem("InWords", 0, "<InWords>")
                    chkFooter.AddItem("QtyTotal", 0, "<QtyTotal>")
                    chkFooter.AddItem("TaxSplit", 0, "<TaxSplit>")
                    chkFooter.AddItem("UserName", 0, "<UserName>")
                    ' Footer1 to Footer10 start with an empty text, followed by four footer image
                    ' entries.
                    chkFooter.AddItem("Footer1", 0, "")
                    chkFooter.AddItem("Footer2", 0, "")
                    chkFooter.AddItem("Footer3", 0, "")
                    chkFooter.AddItem("Footer4", 0, "")
                    chkFooter.AddItem("Footer5", 0, "")
                    chkFooter.AddItem("Footer6", 0, "")
                    chkFooter.AddItem("Footer7", 0, "")
                    chkFooter.AddItem("Footer8", 0, "")
                    chkFooter.AddItem("Footer9", 0, "")
                    chkFooter.AddItem("Footer10", 0, "")

                    chkFooter.AddItem("FImage1", 0, "FImage1")
                    chkFooter.AddItem("FImage2", 0, "FImage2")
                    chkFooter.AddItem("FImage3", 0, "FImage3")
                    chkFooter.AddItem("FImage4", 0, "FImage4")

                ' Same as the Sales header, except that PriceList, AGENT, MOP, DeliveryDetails,
                ' DespatchDetails and termsOfDelivery are left out and LedgerName and LedgerCode
                ' are added.
                Case "Receipt"
                    chkHeader.AddItem("CompanyName", 0, "<CompanyName>")
                    chkHeader.AddItem("CompanyAddress", 0, "<CompanyAddress>")
                    chkHeader.AddItem("Date", 0, "<ExecDate>")
                    chkHeader.AddItem("Time", 0, "<ExecTime>")
                    chkHeader.AddItem("PrintCopy", 0, "<PrintCopy>")
                    chkHeader.AddItem("PageNo", 0, "<PageNo>@@ / @@<TotalPages>")
                    chkHeader.AddItem("ReportName", 0, "<ReportName>")
                    chkHeader.AddItem("ReportCriteria", 0, "<ReportCriteria>")
                    chkHeader.AddItem("PartyAddress", 0, "<PartyAddress>")
                    chkHeader.AddItem("Party", 0, "<Party>")
                    chkHeader.AddItem("GStType", 0, "<GStType>")
                    chkHeader.AddItem("PartyCode", 0, "<PartyCode>")
                    chkHeader.AddItem("MobileNo", 0, "<MobileNo>")
                    chkHeader.AddItem("email", 0, "<email>")
                    chkHeader.AddItem("PARTYGSTIN", 0, "<PARTYGSTIN>")
                    chkHeader.AddItem("StateCode", 0, "<StateCode>")
                    chkHeader.AddItem("BillType", 0, "<BillType>")
                    chkHeader.AddItem("Costcentre", 0, "<Costcentre>")
                    chkHeader.AddItem("LedgerName", 0, "<LedgerName>")
                    chkHeader.AddItem("LedgerCode", 0, "<LedgerCode>")
                    chkHeader.AddItem("InvNoBarcodeH", 0, "<InvNoBarcodeH>")
                    chkHeader.AddItem("InvNo", 0, "<InvNo>")
                    chkHeader.AddItem("InvDate", 0, "<InvDate>")
                    chkHeader.AddItem("BillTime", 0, "<BillTime>")
                    chkHeader.AddItem("Taxmode", 0, "<Taxmode>")
                    chkHeader.AddItem("SalesMan", 0, "<SalesMan>")
                    chkHeader.AddItem("Header1", 0, "Header1")
                    chkHeader.AddItem("Header2", 0, "Header2")
                    chkHeader.AddItem("Header3", 0, "Header3")
                    chkHeader.AddItem("Header4", 0, "Header4")
                    chkHeader.AddItem("Header5", 0, "")
                    chkHeader.AddItem("Header6", 0, "")
                    chkHeader.AddItem("Header7", 0, "")
                    chkHeader.AddItem("Header8", 0, "")
                    chkHeader.AddItem("Header9", 0, "")
                    chkHeader.AddItem("Header10", 0, "")
                    chkHeader.AddItem("Header11", 0, "")
                    chkHeader.AddItem("Header12", 0, "")
                    chkHeader.AddItem("Header13", 0, "")
                    chkHeader.AddItem("Header14", 0, "")
                    chkHeader.AddItem("Header15", 0, "")
                    chkHeader.AddItem("Header16", 0, "")
                    chkHeader.AddItem("Header17", 0, "")
                    chkHeader.AddItem("Header18", 0, "")
                    chkHeader.AddItem("Header19", 0, "")
                    chkHeader.AddItem("Header20", 0, "")
                    chkHeader.AddItem("Header21", 0, "")
                    chkHeader.AddItem("Header22", 0, "")
                    chkHeader.AddItem("Header23", 0, "")
                    chkHeader.AddItem("Header24", 0, "")
                    chkHeader.AddItem("Header25", 0, "")
                    chkHeader.AddItem("Header26", 0, "")
                    chkHeader.AddItem("Header27", 0, "")
                    chkHeader.AddItem("Header28", 0, "")
                    chkHeader.AddItem("Header29", 0, "")
                    chkHeader.AddItem("Header30", 0, "")
                    chkHeader.AddItem("HImage1", 0, "HImage1")
                    chkHeader.AddItem("HImage2", 0, "HImage2")
                    chkHeader.AddItem("HImage3", 0, "HImage3")
                    chkHeader.AddItem("HImage4", 0, "HImage4")


                    ' Compared with Sales, this footer drops the discount, round-off,
                    ' payment-mode, balance, points, cash desk and return entries and adds
                    ' ChequeNumber, ChequeDate and IssuingBank.
                    chkFooter.AddItem("InvNoBarcodeF", 0, "<InvNoBarcodeF>")
                    chkFooter.AddItem("GrossAmt", 0, "<GrossAmt>")
                    chkFooter.AddItem("ItemDiscountTotal", 0, "<ItemDiscountTotal>")
                    chkFooter.AddItem("TaxAmt", 0, "<TaxAmt>")
                    chkFooter.AddItem("Taxable", 0, "<Taxable>")
                    chkFooter.AddItem("NonTaxable", 0, "<NonTaxable>")
                    chkFooter.AddItem("CGSTTotal", 0, "<CGSTTotal>")
                    chkFooter.AddItem("SGSTTotal", 0, "<SGSTTotal>")
                    chkFooter.AddItem("IGSTTotal", 0, "<IGSTTotal>")
                    chkFooter.AddItem("FloodCessTot", 0, "<FloodCessTot>")
                    chkFooter.AddItem("NetAmount", 0, "<NetAmount>")
                    chkFooter.AddItem("OtherExpense", 0, "<OtherExpense>")
                    chkFooter.AddItem("UserNarration", 0, "<UserNarration>")
                    chkFooter.AddItem("EffectiveDate", 0, "<EffectiveDate>")
                    chkFooter.AddItem("SlNoTot", 0, "<SlNoTot>")
                    chkFooter.AddItem("RefNo", 0, "<RefNo>")
                    chkFooter.AddItem("BillAmt", 0, "<BillAmt>")
                    chkFooter.AddItem("InWords", 0, "<InWords>")
                    chkFooter.AddItem("QtyTotal", 0, "<QtyTotal>")
                    chkFooter.AddItem("TaxSplit", 0, "<TaxSplit>")
                    chkFooter.AddItem("UserName", 0, "<UserName>")
                    chkFooter.AddItem("ChequeNumber", 0, "<ChequeNumber>")
                    chkFooter.AddItem("ChequeDate", 0, "<ChequeDate>")
                    chkFooter.AddItem("IssuingBank", 0, "<IssuingBank>")

                    chkFooter.AddItem("Footer1", 0, "")
                    chkFooter.AddItem("Footer2", 0, "")
                    chkFooter.AddItem("Footer3", 0, "")
                    chkFooter.AddItem("Footer4", 0, "")
                    chkFooter.AddItem("Footer5", 0, "")
                    chkFooter.AddItem("Footer6", 0, "")
                    chkFooter.AddItem("Footer7", 0, "")
                    chkFooter.AddItem("Footer8", 0, "")
                    chkFooter.AddItem("Footer9", 0, "")
                    chkFooter.AddItem("Footer10", 0, "")
                    chkFooter.AddItem("FImage1", 0, "FImage1")
                    chkFooter.AddItem("FImage2", 0, "FImage2")
                    chkFooter.AddItem("FImage3", 0, "FImage3")
                    chkFooter.AddItem("FImage4", 0, "FImage4")

                ' Plain reports get only four header entries, whose texts carry no angle brackets,
                ' and ten empty footer slots, with no header slots or images.
                Case "Report"
                    chkHeader.AddItem("CompanyName", 0, "CompanyName")
                    chkHeader.AddItem("CompanyAddress", 0, "CompanyAddress")
                    chkHeader.AddItem("ReportName", 0, "ReportName")
                    chkHeader.AddItem("ReportCriteria", 0, "ReportCriteria")
                    chkFooter.AddItem("Footer1", 0, "")
                    chkFooter.AddItem("Footer2", 0, "")
                    chkFooter.AddItem("Footer3", 0, "")
                    chkFooter.AddItem("Footer4", 0, "")
                    chkFooter.AddItem("Footer5", 0, "")
                    chkFooter.AddItem("Footer6", 0, "")
                    chkFooter.AddItem("Footer7", 0, "")
                    chkFooter.AddItem("Footer8", 0, "")
                    chkFooter.AddItem("Footer9", 0, "")
                    chkFooter.AddItem("Footer10", 0, "")
            End Select


            ' Clears all three panels so that controls from a previous load are removed before
            ' they are placed again in header, body, footer order.
            pnlPageHeader.Controls.Clear()
            pnlBody.Controls.Clear()
            pnlPageFooter.Controls.Clear()

            PlaceControls(clsReportControls.Sections.PageHeader)
            PlaceItemControls(clsReportControls.Sections.Body, sql)
            PlaceControls(clsReportControls.Sections.PageFooter)

            ' Processes pending window messages so the newly placed controls are handled before
            ' their properties are restored.
            Application.DoEvents()

            ' Applies the saved properties from the design file written above to this form's
            ' controls, then disposes the manager.
            Dim mymanager As New ControlManager()
            mymanager.RestoreProperties(Me, FileNameDesign)
            mymanager.Dispose()
            mymanager = Nothing

            Application.DoEvents()
            ' Runs after the restore so that it works on the restored control state.
            CheckVisibleItems()
            ' Set after the restore, so any restored back colour for these panels is replaced with
            ' white.
            pnlPageHeader.BackColor = Color.White
            pnlBody.BackColor = Color.White
            pnlPageFooter.BackColor = Color.White
            mnuDesigner.Visible = False
            CheckDesignMode()

            ' Example: a menu at Top 0 with Height 24 puts the panel at Top 25. Setting Dock to
            ' Left afterwards lets docking layout control its position and height along the left
            ' edge.
            pnlProperties.Left = 0
            pnlProperties.Top = MenuStrip1.Top + MenuStrip1.Height + 1
            pnlProperties.Height = (Me.Height - MenuStrip1.Top) + 1
            pnlProperties.Dock = DockStyle.Left

            ' Runs once the properties panel is docked, so it sees the final space left for the
            ' other panels.
            AlignPanels()

            SetMyCaption()
            ' Calls the LocationChanged handler directly, as if txtPoweredBy had moved, so that
            ' its logic runs after layout.
            txtPoweredBy_LocationChanged(txtPoweredBy, New EventArgs)
            Return True

        Catch ex As Exception
            ' " Designer" is appended to the message, and False tells the caller that the load did
            ' not finish.
            MsgBox(ex.Message & " Designer")
            Return False
        End Try

    End Function


End Class
