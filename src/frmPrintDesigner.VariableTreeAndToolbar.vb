' Builds the print designer's tree of placeholder and formatting tags, chosen by parent voucher
' type, and inserts a tag into the design text box when a tree node is double-clicked. The
' insertion point comes from txtDesign.Tag. The click handler stores the caret there, and the
' double-click handler reads it and moves it forward. GetSaveString flattens the layout controls
' into a "Key=value//" string. The save button stores that string with the design text in
' tblReportXML, updating first and inserting when the update reports no records. Switching tabs
' toggles the settings column and runs the preview. The print button picks the PrintToPrinter mode
' from the print type combo.
Partial Public Class frmPrintDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds root nodes to trvPrint for the given parent voucher type. Types 7 to 10 get Header,
    ''' ItemDetails and ReportFooter, while 102 and every other value also get FormatingTags. Nodes
    ''' are added to whatever trvPrint already holds, because this method removes none. The function
    ''' returns 0 on success, and also returns the Integer default of 0 after the error message.
    ''' </summary>
    Public Function LoadTree(ByVal ParentVchtypeID) As Integer
        On Error GoTo PROC_ERR
        Dim vtn As TreeNode

        ' ParentVchtypeID is untyped, so each Case compares the passed value against the listed
        ' numbers.
        Select Case ParentVchtypeID

            Case 7, 8, 9, 10
                ' In each Nodes.Add call the first argument is the node key and the second is the
                ' display text. The display text is what a double-click copies verbatim into the
                ' design text box.
                vtn = trvPrint.Nodes.Add("Header")
                vtn.Nodes.Add("PageNo", "<PageNo>")
                vtn.Nodes.Add("DrLedger", "<DrLedger>")
                vtn.Nodes.Add("InvDate", "<InvDate>")
                vtn.Nodes.Add("InvNo", "<InvNo>")
                vtn.Nodes.Add("InvTime", "<InvTime>")
                vtn.Nodes.Add("RefNo", "<RefNo>")
                vtn.Nodes.Add("TaxNo", "<TaxNo>")
                vtn.Nodes.Add("PartyAddress", "<PartyAddress>")
                vtn.Nodes.Add("Party", "<Party>")
                vtn.Nodes.Add("GStType", "<GStType>")
                vtn.Nodes.Add("PartyCode", "<PartyCode>")
                vtn.Nodes.Add("MobileNo", "<MobileNo>")
                vtn.Nodes.Add("email", "<email>")
                vtn.Nodes.Add("PARTYGSTIN", "<PARTYGSTIN>")
                vtn.Nodes.Add("StateCode", "<StateCode>")
                vtn.Nodes.Add("Costcentre", "<Costcentre>")
                vtn.Nodes.Add("InvNo", "<InvNo>")
                vtn.Nodes.Add("InvDate", "<InvDate>")
                vtn.Nodes.Add("BillTime", "<BillTime>")
                vtn.Nodes.Add("Taxmode", "<Taxmode>")
                vtn.Nodes.Add("SalesMan", "<SalesMan>")

                vtn = trvPrint.Nodes.Add("ItemDetails")
                vtn.Nodes.Add("SlNo", "SlNo>")
                vtn.Nodes.Add("LAliasName", "LAliasName>")
                vtn.Nodes.Add("LName", "LName>")
                vtn.Nodes.Add("Qty", "Qty>")
                vtn.Nodes.Add("Amount", "Amount>")
                vtn.Nodes.Add("TaxPer", "TaxPer>")
                vtn.Nodes.Add("TaxAmount", "TaxAmount>")
                vtn.Nodes.Add("ITaxableAmount", "ITaxableAmount>")
                vtn.Nodes.Add("INetAmount", "INetAmount>")
                ' The CGST, SGST and IGST item columns appear only when
                ' DCSApp.IntTaxmodeNONEVATGST is 2; any other tax mode leaves them out of the
                ' tree.
                If DCSApp.IntTaxmodeNONEVATGST = 2 Then

                    vtn.Nodes.Add("CGSTTaxPer", "CGSTTaxPer>")
                    vtn.Nodes.Add("CGSTTaxAmt", "CGSTTaxAmt>")

                    vtn.Nodes.Add("SGSTTaxPer", "SGSTTaxPer>")
                    vtn.Nodes.Add("SGSTTaxAmt", "SGSTTaxAmt>")

                    vtn.Nodes.Add("IGSTTaxPer", "IGSTTaxPer>")
                    vtn.Nodes.Add("IGSTTaxAmt", "IGSTTaxAmt>")
                End If
                vtn.Nodes.Add("NetVal", "NetVal>")
                vtn.Nodes.Add("Total", "Total>")

                ' This branch never calls ExpandAll, so these three roots stay collapsed until the
                ' user opens them.
                vtn = trvPrint.Nodes.Add("ReportFooter")
                vtn.Nodes.Add("SalesMan", "<SalesMan>")
                vtn.Nodes.Add("UserNarration", "<UserNarration>")
                vtn.Nodes.Add("Notes", "<Notes>")
                vtn.Nodes.Add("ChequeNo", "<ChequeNo>")
                vtn.Nodes.Add("ChequeDate", "<ChequeDate>")
                vtn.Nodes.Add("IssuingBank", "<IssuingBank>")
                vtn.Nodes.Add("OutStanding", "<OutStanding>")
                vtn.Nodes.Add("TotAmt", "<TotAmt>")
                vtn.Nodes.Add("InWords", "<InWords>")
                vtn.Nodes.Add("BillAmt", "<BillAmt>")
            Case 102
                vtn = trvPrint.Nodes.Add("Header")
                vtn.Nodes.Add("CashBill", "<CashBill>")
                vtn.Nodes.Add("EffectiveDate", "<EffectiveDate>")
                vtn.Nodes.Add("PageNo", "<PageNo>")
                vtn.Nodes.Add("PageNo", "<TotalPages>")
                vtn.Nodes.Add("PartyAddress", "<PartyAddress>")
                vtn.Nodes.Add("Party", "<Party>")
                vtn.Nodes.Add("GStType", "<GStType>")
                vtn.Nodes.Add("PartyCode", "<PartyCode>")
                vtn.Nodes.Add("MobileNo", "<MobileNo>")
                vtn.Nodes.Add("email", "<email>")
                vtn.Nodes.Add("PARTYGSTIN", "<PARTYGSTIN>")
                vtn.Nodes.Add("StateCode", "<StateCode>")
                vtn.Nodes.Add("BillType", "<BillType>")
                vtn.Nodes.Add("PriceList", "<PriceList>")
                vtn.Nodes.Add("Costcentre", "<Costcentre>")
                vtn.Nodes.Add("AGENT", "<AGENT>")
                vtn.Nodes.Add("InvNo", "<InvNo>")
                vtn.Nodes.Add("InvDate", "<InvDate>")
                vtn.Nodes.Add("BillTime", "<BillTime>")
                vtn.Nodes.Add("MOP", "<MOP>")
                vtn.Nodes.Add("Taxmode", "<Taxmode>")
                vtn.Nodes.Add("SalesMan", "<SalesMan>")
                ' ExpandAll opens each root as it is built, so every tag can be reached by a
                ' double-click without expanding first.
                vtn.ExpandAll()

                vtn = trvPrint.Nodes.Add("ItemDetails")
                vtn.Nodes.Add("SlNo", "SlNo>")
                vtn.Nodes.Add("InvNos", "InvNos>")
                vtn.Nodes.Add("NetVal", "NetVal>")
                vtn.Nodes.Add("Total", "Total>")
                vtn.ExpandAll()

                vtn = trvPrint.Nodes.Add("ReportFooter")
                vtn.Nodes.Add("GrossAmt", "<GrossAmt>")
                vtn.Nodes.Add("ReturnAmt", "<ReturnAmt>")
                vtn.Nodes.Add("NetAmount", "<NetAmount>")
                vtn.Nodes.Add("OtherExpense", "<OtherExpense>")
                vtn.Nodes.Add("Discount", "<Discount>")
                vtn.Nodes.Add("Cash", "<Cash>")
                vtn.Nodes.Add("CardAmount", "<CardAmount>")
                vtn.Nodes.Add("CreditAmount", "<CreditAmount>")
                vtn.Nodes.Add("WalletsAmount", "<WalletsAmount>")
                vtn.Nodes.Add("SlNoTot", "<SLNoTot>")
                vtn.Nodes.Add("RefNo", "<RefNo>")
                vtn.Nodes.Add("OutStanding", "<OutStanding>")
                vtn.Nodes.Add("BalanceAmount", "<BalanceAmount>")
                vtn.Nodes.Add("BillAmt", "<BillAmt>")
                vtn.Nodes.Add("InWords", "<InWords>")
                ' Paired tags are shown with ".." between the opening and closing tag. The
                ' double-click inserts the text as shown, so the user then replaces ".." with the
                ' content to format.
                vtn = trvPrint.Nodes.Add("FormatingTags")
                vtn.Nodes.Add("CASHDRAWER", "<CASHDRAWER>")
                vtn.Nodes.Add("CASHDRAWER1", "<CASHDRAWER1>")
                vtn.Nodes.Add("CUTPAPER", "<CUTPAPER>")
                vtn.Nodes.Add("BIG", "<BIG>..</BIG>")
                vtn.Nodes.Add("Bold", "<B>..</B>")
                vtn.Nodes.Add("Normal", "<N>")
                vtn.Nodes.Add("Smal", "<SML>..</SML>")
                vtn.Nodes.Add("Cent", "<C>..</C>")
                vtn.Nodes.Add("Left", "<L>..</L>")
                vtn.Nodes.Add("Right", "<R>..</R>")
                vtn.Nodes.Add("<DH>..</DH>", "<DH>..</DH>")
                vtn.Nodes.Add("<STRONG>..</STRONG>", "<STRONG>..</STRONG>")
                vtn.Nodes.Add("<ITALIC>..</ITALIC>", "<ITALIC>..</ITALIC>")
                vtn.Nodes.Add("<LINED>..</LINED>", "<LINED>..</LINED>")
                vtn.Nodes.Add("<ROMAN>..</ROMAN>", "<ROMAN>..</ROMAN>")
                vtn.Nodes.Add("<DRAFT>..</DRAFT>", "<DRAFT>..</DRAFT>")
                vtn.Nodes.Add("]", "]")
                vtn.ExpandAll()
                ' Scrolls the tree back to its first root, Header, after the longer lists have
                ' been added below it.
                trvPrint.Nodes(0).EnsureVisible()

            ' Used for every ID other than 7 to 10 and 102. It offers the fullest item and footer
            ' tag sets, including payment, gift voucher and footer party fields.
            Case Else
                vtn = trvPrint.Nodes.Add("Header")
                vtn.Nodes.Add("CashBill", "<CashBill>")
                vtn.Nodes.Add("EffectiveDate", "<EffectiveDate>")
                vtn.Nodes.Add("PageNo", "<PageNo>")
                vtn.Nodes.Add("PageNo", "<TotalPages>")
                vtn.Nodes.Add("PartyAddress", "<PartyAddress>")
                vtn.Nodes.Add("Party", "<Party>")
                vtn.Nodes.Add("GStType", "<GStType>")
                vtn.Nodes.Add("PartyCode", "<PartyCode>")
                vtn.Nodes.Add("MobileNo", "<MobileNo>")
                vtn.Nodes.Add("email", "<email>")
                vtn.Nodes.Add("PARTYGSTIN", "<PARTYGSTIN>")
                vtn.Nodes.Add("StateCode", "<StateCode>")
                vtn.Nodes.Add("BillType", "<BillType>")
                vtn.Nodes.Add("PriceList", "<PriceList>")
                vtn.Nodes.Add("Costcentre", "<Costcentre>")
                vtn.Nodes.Add("AGENT", "<AGENT>")
                vtn.Nodes.Add("InvNo", "<InvNo>")
                vtn.Nodes.Add("InvDate", "<InvDate>")
                vtn.Nodes.Add("BillTime", "<BillTime>")
                vtn.Nodes.Add("MOP", "<MOP>")
                vtn.Nodes.Add("Taxmode", "<Taxmode>")
                vtn.Nodes.Add("SalesMan", "<SalesMan>")
                vtn.ExpandAll()

                vtn = trvPrint.Nodes.Add("ItemDetails")
                vtn.Nodes.Add("SlNo", "SlNo>")
                vtn.Nodes.Add("HSNCode", "HSNCode>")
                vtn.Nodes.Add("ItemName", "ItemName>")
                vtn.Nodes.Add("ItemCode", "ItemCode>")
                vtn.Nodes.Add("ItemCodeUnicode", "ItemCodeUnicode>")
                vtn.Nodes.Add("BatchCode", "BatchCode>")
                vtn.Nodes.Add("SerialNumber", "SerialNumber>")
                vtn.Nodes.Add("Description", "Description>")
                vtn.Nodes.Add("MRP", "MRP>")
                vtn.Nodes.Add("UNIT", "UNIT>")
                vtn.Nodes.Add("TaxPer", "TaxPer>")
                ' Applies the same tax mode gate as the 7 to 10 branch, but with shorter per-item
                ' GST tag names.
                If DCSApp.IntTaxmodeNONEVATGST = 2 Then
                    vtn.Nodes.Add("CGSTP", "CGSTP>")
                    vtn.Nodes.Add("SGSTP", "SGSTP>")
                    vtn.Nodes.Add("IGSTP", "IGSTP>")

                    vtn.Nodes.Add("CGSTA", "CGSTA>")
                    vtn.Nodes.Add("SGSTA", "SGSTA>")
                    vtn.Nodes.Add("IGSTA", "IGSTA>")
                End If
                vtn.Nodes.Add("Rate", "Rate>")
                vtn.Nodes.Add("RateINC", "RateINC>")
                vtn.Nodes.Add("ARate", "ARate>")
                vtn.Nodes.Add("Qty", "Qty>")
                vtn.Nodes.Add("FreeQty", "FreeQty>")
                vtn.Nodes.Add("GrossVal", "GrossVal>")
                vtn.Nodes.Add("DiscAmt", "DiscAmt>")
                vtn.Nodes.Add("ItemDiscAmt", "ItemDiscAmt>")
                vtn.Nodes.Add("NetVal", "NetVal>")
                vtn.Nodes.Add("TaxAmt", "TaxAmt>")
                vtn.Nodes.Add("Total", "Total>")
                vtn.ExpandAll()

                vtn = trvPrint.Nodes.Add("ReportFooter")
                vtn.Nodes.Add("GrossAmt", "<GrossAmt>")
                vtn.Nodes.Add("ItemDiscountTotal", "<ItemDiscountTotal>")
                vtn.Nodes.Add("TaxAmt", "<TaxAmt>")
                vtn.Nodes.Add("Taxable", "<Taxable>")
                vtn.Nodes.Add("NonTaxable", "<NonTaxable>")
                ' Footer GST totals and the flood cess total are offered only under tax mode 2,
                ' matching the item columns above.
                If DCSApp.IntTaxmodeNONEVATGST = 2 Then
                    vtn.Nodes.Add("CGSTTotal", "<CGSTTotal>")
                    vtn.Nodes.Add("SGSTTotal", "<SGSTTotal>")
                    vtn.Nodes.Add("IGSTTotal", "<IGSTTotal>")
                    vtn.Nodes.Add("FloodCessTot", "<FloodCessAmt>")
                End If
                vtn.Nodes.Add("NetAmount", "<NetAmount>")
                vtn.Nodes.Add("OtherExpense", "<OtherExpense>")
                vtn.Nodes.Add("UserNarration", "<UserNarration>")
                vtn.Nodes.Add("DiscPer", "<DiscPer>")
                vtn.Nodes.Add("Discount", "<Discount>")
                vtn.Nodes.Add("CashDiscount", "<CashDiscount>")
                vtn.Nodes.Add("RoundOFF", "<RoundOFF>")
                vtn.Nodes.Add("SlNoTot", "<SLNoTot>")
                vtn.Nodes.Add("MRPTot", "<MRPTot>")
                vtn.Nodes.Add("ReturnAmt", "<ReturnAmt>")
                vtn.Nodes.Add("RefNo", "<RefNo>")
                vtn.Nodes.Add("BillAmt", "<BillAmt>")
                vtn.Nodes.Add("InWords", "<InWords>")
                vtn.Nodes.Add("QtyTotal", "<QtyTotal>")
                vtn.Nodes.Add("Savings", "<Savings>")
                vtn.Nodes.Add("TaxSplit", "<TaxSplit>")
                vtn.Nodes.Add("UserName", "<UserName>")

                vtn.Nodes.Add("CardAmount", "<CardAmount>")
                vtn.Nodes.Add("CardNotes", "<CardNotes>")
                vtn.Nodes.Add("CreditAmount", "<CreditAmount>")
                vtn.Nodes.Add("BankTransferAmount", "<BankTransferAmount>")
                vtn.Nodes.Add("ChequeAmount", "<ChequeAmount>")
                vtn.Nodes.Add("WalletsAmount", "<WalletsAmount>")
                vtn.Nodes.Add("Cash", "<Cash>")
                vtn.Nodes.Add("BalanceAmount", "<BalanceAmount>")
                vtn.Nodes.Add("OutStanding", "<OutStanding>")
                vtn.Nodes.Add("PartyF", "<PartyF>")
                vtn.Nodes.Add("MobileNoF", "<MobileNoF>")
                vtn.Nodes.Add("InvNoF", "<InvNoF>")
                vtn.Nodes.Add("InvDateF", "<InvDateF>")
                vtn.Nodes.Add("GiftVoucherNo", "<GiftVoucherNo>")
                vtn.Nodes.Add("GiftVoucherAmount", "<GiftVoucherAmount>")
                vtn.Nodes.Add("VoucherValidity", "<VoucherValidity>")
                vtn.Nodes.Add("GiftVchConditionsText", "<GiftVchConditionsText>")
                vtn = trvPrint.Nodes.Add("FormatingTags")
                vtn.Nodes.Add("CASHDRAWER", "<CASHDRAWER>")
                vtn.Nodes.Add("CASHDRAWER1", "<CASHDRAWER1>")
                vtn.Nodes.Add("CUTPAPER", "<CUTPAPER>")
                vtn.Nodes.Add("BIG", "<BIG>..</BIG>")
                vtn.Nodes.Add("Bold", "<B>..</B>")
                vtn.Nodes.Add("Normal", "<N>")
                vtn.Nodes.Add("Smal", "<SML>..</SML>")
                vtn.Nodes.Add("Cent", "<C>..</C>")
                vtn.Nodes.Add("Left", "<L>..</L>")
                vtn.Nodes.Add("Right", "<R>..</R>")
                vtn.Nodes.Add("<DH>..</DH>", "<DH>..</DH>")
                vtn.Nodes.Add("<STRONG>..</STRONG>", "<STRONG>..</STRONG>")
                vtn.Nodes.Add("<ITALIC>..</ITALIC>", "<ITALIC>..</ITALIC>")
                vtn.Nodes.Add("<LINED>..</LINED>", "<LINED>..</LINED>")
                vtn.Nodes.Add("<ROMAN>..</ROMAN>", "<ROMAN>..</ROMAN>")
                vtn.Nodes.Add("<DRAFT>..</DRAFT>", "<DRAFT>..</DRAFT>")
                vtn.Nodes.Add("]", "]")
                vtn.ExpandAll()
                trvPrint.Nodes(0).EnsureVisible()

        End Select
        ' The success path leaves here, so the error handler below runs only when a statement
        ' raised an error.
        Return 0
' Shows the error text; execution then falls to End Function, which returns 0.
PROC_ERR:
        MsgBox(Err.Description, MsgBoxStyle.Information)


    End Function

    ''' <summary>
    ''' Concatenates layout settings as "Key=value//" pairs in a fixed order, with "//" after the
    ''' last pair too. Val turns numeric text into a number, so "12" stays 12, "12px" becomes 12 and
    ''' "abc" becomes 0. Booleans are written as True or False. For example, a checked description
    ''' box and a left margin of "5" give "BLNDescription=True//...LeftMargin=5//...".
    ''' </summary>
    Private Function GetSaveString() As String
        On Error GoTo PROC_ERR

        Dim tVchType As String = ""
        Dim xmlString As String = ""

        xmlString = xmlString & "BLNDescription=" & chkShowDescription.Checked & "//"
        xmlString = xmlString & "BLNSLNOUNDER=" & chkShowSerialNo.Checked & "//"
        xmlString = xmlString & "LeftMargin=" & Val(txtleftMargin.Text) & "//"
        xmlString = xmlString & "ColumnWidth=" & Val(txtColumnWidth.Text) & "//"
        xmlString = xmlString & "ItemLine=" & Val(txtItemLines.Text) & "//"
        xmlString = xmlString & "FooterLInes=" & Val(txtFooterLInes.Text) & "//"
        xmlString = xmlString & "reverseFeed=" & Val(txtReverseFeed.Text) & "//"
        xmlString = xmlString & "ForwardFeed=" & Val(txtForwardFeed.Text) & "//"
        xmlString = xmlString & "printCopies=" & Val(txtprintCopies.Text) & "//"
        xmlString = xmlString & "CharWidth=" & Val(txtCharwidth.Text) & "//"
        ' Font name and condensed/normal text are trimmed, but the printerType and ActivePrinter
        ' values are written exactly as the combos show them.
        xmlString = xmlString & "FontName=" & Trim(cboFontName.Text) & "//"
        xmlString = xmlString & "FontSize=" & Val(cbofontSize.Text) & "//"
        xmlString = xmlString & "BlnNormal=" & Trim(cbocondensednormal.Text) & "//"
        xmlString = xmlString & "printerType=" & cboprintType.Text & "//"
        xmlString = xmlString & "ActivePrinter=" & cboActivePrinter.Text & "//"
        Return xmlString
' On error the user sees the message and the function returns Nothing, the String default, rather
' than a partial string.
PROC_ERR:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
        Resume
    End Function

    Private Sub Sizer_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Rebuilds the variable tree for the form's MParentVchtypeID through LoadTree. The sender, e
    ''' and TemplateName arguments are not read here.
    ''' </summary>
    Public Sub fillPreview(ByVal sender As Object, ByVal e As System.EventArgs, Optional ByVal TemplateName As String = "")

        On Error GoTo PROC_ERR


        LoadTree(MParentVchtypeID)

        Exit Sub
' An error here ends the sub through the first Exit Sub, without showing a message.
PROC_ERR:
        Exit Sub
        MsgBox(Err.Description, MsgBoxStyle.Information, My.Settings.SubCodeName)
        Resume
    End Sub

    ''' <summary>
    ''' Keeps the designer in Normal state, pinned at the top-left and sized from frmMDIParent. For
    ''' example, a 1366 by 768 parent gives a 1266 by 653 form. Any user resize or maximize is
    ''' undone by this handler.
    ''' </summary>
    Private Sub frmPrintDesigner_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        WindowState = FormWindowState.Normal
        Width = frmMDIParent.Width - 100
        Height = frmMDIParent.Height - 115

        Top = 0
        Left = 0
    End Sub

    ''' <summary>
    ''' Refresh runs fillPreview, which calls LoadTree and adds the tag roots to the tree again.
    ''' </summary>
    Private Sub btnRefresh_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        fillPreview(sender, e)
    End Sub

    Private Sub btnSave_Click_1(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try

        Catch ex As Exception

        End Try

        Try

        Catch ex As Exception

        End Try
        ' Saves with an UPDATE keyed on MprintSchemeID and mVchtypeID, and falls back to an INSERT
        ' below.
        Dim ObjEntry As New sqlControl()
        Dim SaveString As String = GetSaveString()
        ' Single quotes in the settings string and design text are doubled so they stay inside the
        ' SQL string literals. DesignData uses an N'' literal so Unicode design text is kept.
        ' Checkboxes are stored as 1 or 0, and isBarcode is always written as 2.
        Dim qrystr As String = "Update tblReportXML set " & _
            "CharWidthSerialNo=" & Val(txtCharwidth.Text) & ", " & _
            "BlnShowSerialNo=" & IIf(chkShowSerialNo.Checked, 1, 0) & "," & _
            "blnShowDescription=" & IIf(chkShowDescription.Checked, 1, 0) & " " & _
            ", isBarcode=" & 2 & _
            ",ReportData='" & SaveString.Replace("'", "''") & "', DesignData=N'" & txtDesign.Text.Replace("'", "''") & "' Where REportID=" & MprintSchemeID & " and " & _
            "VchtypeID=" & mVchtypeID & ""
        ObjEntry.Execute(qrystr)
        ' A RecordCount of zero or less after the update is taken to mean no row matched, so a new
        ' row is written instead.
        If ObjEntry.RecordCount <= 0 Then
            Dim ObjEntry1 As New sqlControl()
            ' The insert repeats the update's settings string, design text, character width and
            ' flags, so both paths store the same content.
            qrystr = "Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, " & _
                "BlnShowSerialNo,blnShowDescription) " & _
                "Values ('mReportName'," & mVchtypeID & "," & 2 & ",'" & SaveString.Replace("'", "''") & "',N'" & txtDesign.Text.Replace("'", "''") & "'," & Val(txtCharwidth.Text) & "," & _
                IIf(chkShowSerialNo.Checked, 1, 0) & "," & IIf(chkShowDescription.Checked, 1, 0) & ")"
            ObjEntry1.Execute(qrystr)
        End If
    End Sub
    Private Sub trvPrint_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trvPrint.AfterSelect
    End Sub
    ''' <summary>
    ''' Tab 0 shows the settings panel and gives the first layout column 200 pixels. Tab 1 renders
    ''' the preview, hides the settings and shrinks that column to 1 pixel. Any other index leaves
    ''' the layout unchanged.
    ''' </summary>
    Private Sub tabPreview_Selected(sender As System.Object, e As System.Windows.Forms.TabControlEventArgs) Handles tabPreview.Selected
        If tabPreview.SelectedIndex = 0 Then
            tabSettings.Visible = True
            TableLayoutPanelDCS1.ColumnStyles(0).SizeType = Windows.Forms.SizeType.Absolute
            TableLayoutPanelDCS1.ColumnStyles(0).Width = 200
        ElseIf tabPreview.SelectedIndex = 1 Then

            ShowPreview()
            tabSettings.Visible = False

            TableLayoutPanelDCS1.ColumnStyles(0).SizeType = Windows.Forms.SizeType.Absolute
            TableLayoutPanelDCS1.ColumnStyles(0).Width = 1
        End If

    End Sub
    ''' <summary>
    ''' Remembers the caret position as the insertion point for tree double-clicks. A click at
    ''' position 0 is not stored, so the earlier Tag value stays in effect.
    ''' </summary>
    Private Sub txtDesign_Click(sender As Object, e As System.EventArgs) Handles txtDesign.Click
        If txtDesign.SelectionStart > 0 Then
            txtDesign.Tag = txtDesign.SelectionStart
        End If

    End Sub


    Private Sub txtDesign_HideSelectionChanged(sender As Object, e As System.EventArgs) Handles txtDesign.HideSelectionChanged
    End Sub

    Private Sub txtDesign_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDesign.KeyDown


    End Sub

    Private Sub txtDesign_TextChanged(sender As Object, e As System.EventArgs) Handles txtDesign.TextChanged
    End Sub

    ''' <summary>
    ''' Only changes the tab; the preview itself is drawn by tabPreview_Selected when index 1
    ''' becomes active.
    ''' </summary>
    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        tabPreview.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Passes True only when the first print type is selected. Any other index, including -1 when
    ''' nothing is selected, passes False.
    ''' </summary>
    Sub btnprint_Click(sender As System.Object, e As System.EventArgs) Handles btnprint.Click
        If cboprintType.SelectedIndex = 0 Then
            PrintToPrinter(True)
        Else
            PrintToPrinter(False)
        End If
    End Sub

    Private Sub trvPrint_DoubleClick(sender As Object, e As System.EventArgs) Handles trvPrint.DoubleClick
        On Error GoTo PROC_ERR

        ' Takes the text after the remembered position. An empty Tag gives Val of 0, so the whole
        ' design text counts as remaining.
        Dim tRemainingText As String = myright(txtDesign.Text, Len(txtDesign.Text) - Val(txtDesign.Tag))
        Dim tchar As String

        Dim tMytext As String
        ' When the node text contains "[", only the part up to and including its first ">" is
        ' inserted.
        If InStr(1, trvPrint.SelectedNode.Text, "[", CompareMethod.Binary) > 0 Then

            tMytext = myleft(trvPrint.SelectedNode.Text, InStr(1, trvPrint.SelectedNode.Text, ">", CompareMethod.Binary))
        Else
            tMytext = trvPrint.SelectedNode.Text
        End If
        ' Works out how many characters after the insertion point the tag will replace, capped at
        ' the tag's length. At each K, if the K-character myleft slice trims to one character,
        ' tLastSpace becomes K-1 and the loop stops. Otherwise tLastSpace becomes K while the
        ' slice is non-empty. Example: tag "<InvNo>" (7 characters) before ten blanks and "Total"
        ' gives slices that trim to empty, so tLastSpace reaches 7. If "Total" starts right at the
        ' caret, K=1 already trims to one character, so tLastSpace is 0.
        Dim tLastSpace As Integer = 0
        For K As Long = 1 To Len(tMytext)
            tchar = myleft(tRemainingText, K)
            If Len(Trim(tchar)) = 1 Then
                tLastSpace = K - 1
                Exit For
            Else
                If Len(tchar) > 0 Then
                    tLastSpace = K
                End If
            End If
        Next

        ' Joins the text before the insertion point, the tag, and the remaining text minus
        ' tLastSpace characters. In the blank-padded example, myright keeps 15-7=8 characters, so
        ' seven blanks give way to the tag and later columns stay where they were.
        txtDesign.Text = myleft(txtDesign.Text, Val(txtDesign.Tag)) & tMytext & myright(tRemainingText, Len(tRemainingText) - tLastSpace)
        ' Moves the stored insertion point past the new tag, so repeated double-clicks place tags
        ' one after another.
        txtDesign.Tag = Val(txtDesign.Tag) + Len(tMytext)

        ' The caret is moved only for a positive position; a Tag of 0 leaves the selection where
        ' it was.
        If Val(txtDesign.Tag) > 0 Then
            txtDesign.SelectionStart = txtDesign.Tag
        End If
        txtDesign.Focus()
        Exit Sub
' Reports the error and leaves the design text in whatever state it had reached.
PROC_ERR:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' After a Yes answer, replaces the whole design text with GetDefaultSchemes. Nothing is
    ''' written to the database until Save is pressed.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton1.Click

        If MsgBox("Are you sure you want to reset print scheme ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            txtDesign.Text = GetDefaultSchemes()
        End If

    End Sub
End Class
''' <summary>
''' A TreeNode that carries four extra public values, one text, one integer, one string and one tag,
''' all copied from the constructor arguments. The constructor fills only these fields and does not
''' set the node's own Text.
''' </summary>
Class myTreeNode : Inherits TreeNode
    Public MyShowText As String
    Public MyIntg As Integer
    Public MyStrng As String
    Public MyTag As String
    Sub New(ShowText As String, Intg As Integer, Strng As String, Tag As String)
        MyShowText = ShowText
        MyIntg = Intg
        MyStrng = Strng
        MyTag = Tag
    End Sub

End Class
