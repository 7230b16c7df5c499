' Lets the user lay out a printed report on three panels (page header, body and page footer) and
' turns that layout into an rdlc report file. The text of mnuDesigner holds the mode state:
' CheckDesignMode switches it from "Designer" to "Done" and attaches a ControlDesigner, and
' closing the form while it reads "Done" saves the arranged control properties. CheckVisibleItems
' makes the four checked lists agree with which named text boxes are visible, and wires or unwires
' their event handlers. GenerateReport walks the control tree recursively through
' CreateReportControlList, collecting visible text boxes and panels with their section and panel
' offsets, then passes that list to clsReportDesigner.CreateReport.
Imports System.ComponentModel
Imports BarcodeFree
Imports DCSCustomControls
Imports Microsoft.Reporting.Map.WebForms.BingMaps
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
Imports System.Net.Mail
Imports Tulpep.NotificationWindow
Imports ThoughtWorks.QRCode

Partial Public Class frmReportDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each item name of this list maps to a text box named "txtFooter" plus that name inside
    ''' pnlPageFooter.
    ''' </summary>
    Friend WithEvents chkFooter As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents mnuPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents dgvSettings As System.Windows.Forms.DataGridView
    Friend WithEvents ExportImportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportDesignToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportDesignToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents pnlMain As Panel
    ''' <summary>
    ''' The body, header and footer panels are matched by name in CreateReportControlList to choose
    ''' a control's report section and position offsets.
    ''' </summary>
    Friend WithEvents pnlBody As ReportPanelDCS
    Friend WithEvents pnlPageFooter As ReportPanelDCS
    Friend WithEvents txtPoweredBy As ReportTextBoxDCS
    Friend WithEvents pnlPageHeader As ReportPanelDCS
    Friend WithEvents SaveAsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblHeader As DCSCustomControls.LabelDCS
    Friend WithEvents lblItemFields As DCSCustomControls.LabelDCS
    Friend WithEvents lblTotalFields As DCSCustomControls.LabelDCS
    Friend WithEvents lblRuler As DCSCustomControls.LabelDCS
    Friend WithEvents picTemp As PictureBox
    Private WithEvents txtNumeric As System.Windows.Forms.DataGridViewTextBoxEditingControl

    ''' <summary>
    ''' Properties are saved only when the form is closed in design mode, which is when the menu
    ''' text has been switched to "Done".
    ''' </summary>
    Private Sub frmReportDesigner_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If mnuDesigner.Text = "Done" Then
            SaveReportFormats()
        End If
    End Sub
    Private Sub SaveReportFormats()
        'Save Control Properties
        Dim cm As New ControlManager
        ' The list names the controls whose properties are persisted under FileNameDesign; it is
        ' the same set the ControlDesigner receives, minus pnlMain.
        cm.SaveProperties(Me, New List(Of Control)(New Control() {MenuStrip1, Me, pnlProperties, _
            chkHeader, chkFields, chkFooter, chkTotalFields, _
            tab, lblHeader, lblItemFields, lblTotalFields, dgvSettings, lblRuler}), FileNameDesign)
        ' The ControlManager is disposed straight after the single save call, so no instance
        ' outlives this method.
        cm.Dispose()
        cm = Nothing
    End Sub
    Private Sub DesignerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' All mode switching goes through CheckDesignMode, which reads the current menu text to
        ' decide what to do.
        CheckDesignMode()
    End Sub
    Private Sub CheckDesignMode()
        ' The menu caption doubles as the mode flag, so code elsewhere that changes
        ' mnuDesigner.Text also changes which branch runs here and whether closing saves.
        Select Case mnuDesigner.Text
            Case "Designer"
                mnuDesigner.Text = "Done"
                bolDesignMode = True
                ' The list given to ControlDesigner holds the form's own controls; report text
                ' boxes inside the panels are not in it.
                objCD = New ControlDesigner(Me, New List(Of Control)(New Control() {MenuStrip1, Me, pnlProperties, pnlMain, _
                                 chkHeader, chkFields, chkFooter, chkTotalFields, _
                                 tab, lblHeader, lblItemFields, lblTotalFields, dgvSettings, lblRuler}), Color.DarkGray, 350, 500, 8)
            ' Nothing happens here, so once "Done" is set the text only returns to "Designer" if
            ' some other code changes it.
            Case "Done"
        End Select
    End Sub
    ''' <summary>
    ''' Giving the filepath of where the rdlc file should be saved and the dataset details in rptDSRef.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GenerateReport() As String
        Try
            ' The Report folder under the startup path is created if missing before the report is
            ' built.
            If Not IO.Directory.Exists(Application.StartupPath & "\Report") Then
                IO.Directory.CreateDirectory(Application.StartupPath & "\Report")
            End If

            'Fill formatting and filter collections
            Dim rptControls As New List(Of clsReportControls)

            ' The form itself is in the list, so it is never added as a report control, but its
            ' children are still visited by the recursion.
            Dim ignorelist As New List(Of Control)(New Control() {MenuStrip1, Me, pnlProperties, pnlMain,
                         chkHeader, chkFields, chkFooter, chkTotalFields,
                         tab, lblHeader, lblItemFields, lblTotalFields, dgvSettings, lblRuler})
            ' The recursive call does the work by filling rptControls through its ByRef argument;
            ' the loop body is empty.
            For Each c As clsReportControls In CreateReportControlList(rptControls, Me, ignorelist, clsReportControls.Sections.Body)
            Next

            Dim objReportDesigner As New clsReportDesigner
            objReportDesigner.FilePath = ("C:\DCSData\Report1.rdlc")
            objReportDesigner.DataSetName = "DSSales"
            objReportDesigner.DataSetPath = "C:\DCSData\IBizERPDemo36DataSet.xsd"
            objReportDesigner.DataSourceName = "IBizERPDemo36DataSet"
            objReportDesigner.TableName = "SalesItem"
            objReportDesigner.TableAdapter = "SalesItemTableAdapter"
            objReportDesigner.DataSourceID = "49072f4b-846a-4a95-a366-09c58c4a316d"
            objReportDesigner.ReportID = "a52234b8-7569-42c4-9a15-1b19be3c1bb3"
            objReportDesigner.ReportCriteriaString = "Kollam to Calicut"
            objReportDesigner.ReportName = mReportName
            objReportDesigner.CompanyName = DCSApp.CompanyName & " "
            objReportDesigner.CompanyAddress = DCSApp.Address & " "
            ' CreateReport returns the path of the generated file, which becomes this function's
            ' result.
            Dim FPath As String = objReportDesigner.CreateReport(mrs, mReportName, rptControls, mparams, mVchtypeID)
            objReportDesigner = Nothing
            Return FPath
        Catch ex As Exception
            ' On any failure the message is shown and an empty string is returned, so callers must
            ' treat "" as no report.
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function
    Private Sub SetMyCaption()
        ' For example, mReportName "Sales" and mVchtypeID 3 give the caption "Flexi Print
        ' [Sales_3] " with a trailing space.
        Me.Text = "Flexi Print " & "[" & mReportName & "_" & mVchtypeID & "] "
    End Sub
    Private Sub RestoreFirstTimeReport()
        Try
            ' Only a first-time design gets its first header item checked; any exception here is
            ' silently swallowed.
            If mblnFirstTimeReportDesign Then
                Dim t As New ReportTextBoxDCS

                chkHeader.SetItemChecked(0, True)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CheckVisibleItems()
        Try
            ' The tags stay "PlacingControls" while the loops below check items, and are reset to
            ' empty only if no exception occurs.
            chkHeader.Tag = "PlacingControls"
            chkFields.Tag = "PlacingControls"
            chkTotalFields.Tag = "PlacingControls"
            chkFooter.Tag = "PlacingControls"

            Dim ctrls() As Control
            Dim ctrl As Control = Nothing
            ' Items are only ever checked here, never unchecked, so an item already checked stays
            ' checked even when its text box is hidden.
            For i As Integer = 0 To chkHeader.Items.Count - 1
                ' Find searches nested controls too; when no match exists it returns an empty
                ' array, UBound gives -1 and the inner loop does not run.
                ctrls = pnlPageHeader.Controls.Find("txtHeader" & chkHeader.ItemName(i), True)
                For c As Integer = 0 To UBound(ctrls)
                    If ctrls(c).Name = "txtHeader" & chkHeader.ItemName(i) Then
                        ctrl = ctrls(c)
                        ' Visible text boxes get the key and focus handlers; hidden ones have them
                        ' removed, so only shown boxes react to input.
                        If ctrl.Visible Then
                            chkHeader.SetItemChecked(i, True)
                            AddHandler ctrls(c).KeyDown, AddressOf ReportItemTextBox_KeyDown
                            AddHandler ctrls(c).GotFocus, AddressOf txtGotFocus
                            AddHandler ctrls(c).LostFocus, AddressOf txtLostFocus
                        Else
                            RemoveHandler ctrls(c).KeyDown, AddressOf ReportItemTextBox_KeyDown
                            RemoveHandler ctrls(c).GotFocus, AddressOf txtGotFocus
                            RemoveHandler ctrls(c).LostFocus, AddressOf txtLostFocus
                        End If
                    End If
                Next

            Next
            For i As Integer = 0 To chkFields.Items.Count - 1
                ' Body field boxes additionally get SizeChanged and MouseUp handlers, which the
                ' header, total and footer boxes do not receive.
                ctrls = pnlBody.Controls.Find("txtFields" & chkFields.ItemName(i), True)
                For c As Integer = 0 To UBound(ctrls)
                    If ctrls(c).Name = "txtFields" & chkFields.ItemName(i) Then
                        ctrl = ctrls(c)
                        If ctrl.Visible Then
                            chkFields.SetItemChecked(i, True)
                            AddHandler ctrls(c).KeyDown, AddressOf ReportItemTextBox_KeyDown
                            AddHandler ctrls(c).SizeChanged, AddressOf ReportItemTextBox_SizeChanged
                            AddHandler ctrls(c).MouseUp, AddressOf ReportItemTextBox_MouseUp
                            AddHandler ctrls(c).GotFocus, AddressOf txtGotFocus
                            AddHandler ctrls(c).LostFocus, AddressOf txtLostFocus
                        Else
                            RemoveHandler ctrls(c).KeyDown, AddressOf ReportItemTextBox_KeyDown
                            RemoveHandler ctrls(c).SizeChanged, AddressOf ReportItemTextBox_SizeChanged
                            RemoveHandler ctrls(c).MouseUp, AddressOf ReportItemTextBox_MouseUp
                            RemoveHandler ctrls(c).GotFocus, AddressOf txtGotFocus
                            RemoveHandler ctrls(c).LostFocus, AddressOf txtLostFocus
                        End If
                    End If
                Next
            Next

            For i As Integer = 0 To chkTotalFields.Items.Count - 1
                ' Total fields are looked up in the page footer panel, the same panel as the
                ' footer items, but with the "txtTotal" prefix.
                ctrls = pnlPageFooter.Controls.Find("txtTotal" & chkTotalFields.ItemName(i), True)
                For c As Integer = 0 To UBound(ctrls)
                    If ctrls(c).Name = "txtTotal" & chkTotalFields.ItemName(i) Then
                        ctrl = ctrls(c)
                        If ctrl.Visible Then
                            chkTotalFields.SetItemChecked(i, True)
                            AddHandler ctrls(c).KeyDown, AddressOf ReportItemTextBox_KeyDown
                            AddHandler ctrls(c).GotFocus, AddressOf txtGotFocus
                            AddHandler ctrls(c).LostFocus, AddressOf txtLostFocus
                        Else
                            RemoveHandler ctrls(c).KeyDown, AddressOf ReportItemTextBox_KeyDown
                            RemoveHandler ctrls(c).GotFocus, AddressOf txtGotFocus
                            RemoveHandler ctrls(c).LostFocus, AddressOf txtLostFocus
                        End If
                    End If
                Next
            Next

            For i As Integer = 0 To chkFooter.Items.Count - 1
                ' Footer items share pnlPageFooter with total fields and differ only by the
                ' "txtFooter" name prefix.
                ctrls = pnlPageFooter.Controls.Find("txtFooter" & chkFooter.ItemName(i), True)
                For c As Integer = 0 To UBound(ctrls)
                    If ctrls(c).Name = "txtFooter" & chkFooter.ItemName(i) Then
                        ctrl = ctrls(c)
                        If ctrl.Visible Then
                            chkFooter.SetItemChecked(i, True)
                            AddHandler ctrls(c).KeyDown, AddressOf ReportItemTextBox_KeyDown
                            AddHandler ctrls(c).GotFocus, AddressOf txtGotFocus
                            AddHandler ctrls(c).LostFocus, AddressOf txtLostFocus
                        Else
                            RemoveHandler ctrls(c).KeyDown, AddressOf ReportItemTextBox_KeyDown
                            RemoveHandler ctrls(c).GotFocus, AddressOf txtGotFocus
                            RemoveHandler ctrls(c).LostFocus, AddressOf txtLostFocus
                        End If
                    End If
                Next
            Next
            chkHeader.Tag = ""
            chkFields.Tag = ""
            chkTotalFields.Tag = ""
            chkFooter.Tag = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
#Region "rdlc Print Design Extraction Code"

    ''' <summary>
    ''' Recurses depth first in pre-order through the control tree, appending each qualifying parent
    ''' before its children, and returns the same list it was given.
    ''' </summary>
    Private Function CreateReportControlList(ByRef rptControls As List(Of clsReportControls), _
                                             ByVal parent As Control, ByRef ignoredlist As List(Of Control), _
                                             ByVal section As clsReportControls.Sections) As Object
        Try
            If parent Is Nothing Then Return rptControls

            'processes the controls and depending on the for.\PanelName, we get the top and left positions of the parent panel so we can add this to the 
            'controls positions to get the true value for where the controls is on the page (when compared to the bounds of each rectangle).
            If parent Is Nothing Then Return rptControls
            Dim pnlTop As Long = 0
            Dim pnlLeft As Long = 0
            Dim pnlHeight As Long = 0
            If parent.Parent IsNot Nothing Then
                ' Only the control and its direct parent are compared with the panel names, so a
                ' control nested two levels inside a panel inherits the section passed down but
                ' gets zero offsets.
                If (parent.Name = pnlPageHeader.Name) Or (parent.Parent.Name = pnlPageHeader.Name) Then
                    section = clsReportControls.Sections.PageHeader
                    pnlTop = pnlPageHeader.Top
                    pnlLeft = pnlPageHeader.Left
                    pnlHeight = pnlPageHeader.Height
                ElseIf (parent.Name = pnlPageFooter.Name) Or (parent.Parent.Name = pnlPageFooter.Name) Then
                    section = clsReportControls.Sections.PageFooter
                    ' Footer positions are stored relative to the body top: with the footer at Top
                    ' 600 and the body at Top 100, the offset is 500.
                    pnlTop = pnlPageFooter.Top - pnlBody.Top
                    pnlLeft = pnlPageFooter.Left
                    pnlHeight = pnlPageFooter.Height
                ElseIf (parent.Name = pnlBody.Name) Or (parent.Parent.Name = pnlBody.Name) Then
                    section = clsReportControls.Sections.Body
                    pnlTop = pnlBody.Top
                    pnlLeft = pnlBody.Left
                    pnlHeight = pnlBody.Height
                End If
            End If
            ' A control is added only if it is not ignored and is visible; in WinForms Visible is
            ' false when any parent is hidden, so the children of hidden panels are skipped too.
            If Not ignoredlist.Contains(parent) And parent.Visible Then
                If TypeOf parent Is TextBox Or TypeOf parent Is Panel Then
                    ' Text boxes and panels alike are recorded with ControlDef.TextBox, together
                    ' with the section and offsets worked out above.
                    rptControls.Add(New clsReportControls(clsReportControls.ControlDef.TextBox, _
                                                          section, _
                                                          parent, _
                                                          pnlTop, _
                                                          pnlLeft, _
                                                          pnlHeight))

                End If
            End If

            ' The section is passed by value, so a child's reassignment never changes the section
            ' its siblings receive.
            For Each c As Control In parent.Controls

                CreateReportControlList(rptControls, c, ignoredlist, section)
            Next

            Return rptControls
        Catch ex As Exception
            ' On an exception the message is shown and the list is returned as far as it was
            ' filled, so the caller can receive an incomplete set.
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return rptControls
        End Try

    End Function

#End Region
End Class
