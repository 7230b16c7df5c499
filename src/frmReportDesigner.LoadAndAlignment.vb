' Sets up the report designer form on load and keeps its layout in line while the user works. On
' load it fills the dgvSettings grid with one row per page, margin, item, border and image
' setting. AlignPanels later depends on that row order, because it reads the page width and the
' left and right margins by row index. AlignPanels stacks the page header, body and footer panels
' and sizes them from those settings whenever the header moves or resizes or the body moves. The
' item text box handlers snap report items into a first row and a second row of columns after a
' resize or mouse release, and Ctrl+T restores a text box's text from its Tag.
Partial Public Class frmReportDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the settings grid. Each row has a label cell, an editable value cell and a hidden key
    ''' cell. The value cell's type sets how it is edited: text for sizes and counts, a combo for
    ''' fixed choices, an image cell for pictures. An exception stops the build at that point, keeps
    ''' the rows already added and is shown in a message box instead of failing the form load.
    ''' </summary>
    Private Sub frmReportDesigner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblRuler.Text = ""
            SetMyCaption()

            ' With CheckOnClick off, a click on an item in chkFields first selects it, and only a
            ' further click changes its check state.
            chkFields.CheckOnClick = False
            Dim cellComboSetting As New DataGridViewComboBoxCell
            Dim cellTextSetting As New DataGridViewTextBoxCell
            Dim cellCheckSetting As New DataGridViewCheckBoxCell
            Dim cellImageSetting As New DataGridViewImageCell

            cellComboSetting.Items.AddRange("None", "Solid", "Dashed", "Dotted", "Double")

            ' Column positions are fixed: 0 holds the label shown to the user, 1 the value and 2 a
            ' key. Code reads cells by these positions, so Item(1, n) is the value of row n.
            dgvSettings.Columns.Add("Settings", "Settings")
            dgvSettings.Columns.Add("Value", "Value")
            dgvSettings.Columns.Add("FieldName", "FieldName")

            ' Sorting is disabled on every column so rows stay in the order added below.
            ' AlignPanels reads rows 1, 2 and 3 by index and would pick up the wrong values if the
            ' user could reorder them.
            dgvSettings.Columns("Settings").SortMode = DataGridViewColumnSortMode.NotSortable
            dgvSettings.Columns("Value").SortMode = DataGridViewColumnSortMode.NotSortable
            dgvSettings.Columns("FieldName").SortMode = DataGridViewColumnSortMode.NotSortable

            ' Only the label column is locked, so values stay editable. The key column is hidden
            ' but still holds data for code to read.
            dgvSettings.Columns("Settings").ReadOnly = True
            dgvSettings.Columns("FieldName").Visible = False

            ' One variable is reused for every row. Each block assigns a fresh row, adds three
            ' cells in the same order as the columns, sets their values by index and appends the
            ' row. The row index therefore equals the block's position: PageHeight 0, PageWidth 1,
            ' LeftMargin 2, RightMargin 3, and so on.
            Dim selectedRow As DataGridViewRow

            'Start of DataGridViewSettings
            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            ' Page size values are numbers, while the margins below are strings. AlignPanels reads
            ' all of them through Val(ToString), so both forms give the same result.
            selectedRow.Cells(0).Value = "PageHeight" : selectedRow.Cells(1).Value = 11 : selectedRow.Cells(2).Value = "PaperHeight"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "PageWidth" : selectedRow.Cells(1).Value = 8 : selectedRow.Cells(2).Value = "PaperWidth"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            ' Row 2. AlignPanels subtracts this value and RightMargin (row 3) from PageWidth (row
            ' 1), so inserting a row above this point shifts what it reads.
            selectedRow.Cells(0).Value = "LeftMargin" : selectedRow.Cells(1).Value = "0.5" : selectedRow.Cells(2).Value = "LeftMargin"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "RightMargin" : selectedRow.Cells(1).Value = "0.5" : selectedRow.Cells(2).Value = "RightMargin"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "TopMargin" : selectedRow.Cells(1).Value = "0.5" : selectedRow.Cells(2).Value = "TopMargin"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "BottomMargin" : selectedRow.Cells(1).Value = "0.5" : selectedRow.Cells(2).Value = "BottomMargin"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "DesignerHeight" : selectedRow.Cells(1).Value = "10" : selectedRow.Cells(2).Value = "DesignerHeight"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "NoOfItems" : selectedRow.Cells(1).Value = "10" : selectedRow.Cells(2).Value = "NoOfItems"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "ItemCaptionSize" : selectedRow.Cells(1).Value = "10" : selectedRow.Cells(2).Value = "ItemCaptionSize"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellComboSetting = New DataGridViewComboBoxCell
            ' The default is the string "False" so that it matches one of the two items added to
            ' this cell; a combo cell's value has to be one of its items.
            cellComboSetting.Items.AddRange("True", "False")
            selectedRow.Cells.Add(cellComboSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "ItemCaptionBold" : selectedRow.Cells(1).Value = "False" : selectedRow.Cells(2).Value = "ItemCaptionBold"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellComboSetting = New DataGridViewComboBoxCell
            cellComboSetting.Items.AddRange("True", "False")
            selectedRow.Cells.Add(cellComboSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            ' The hidden key differs from the label for the border rows: ItemLeftBorder maps to
            ' blnItemLeftBorder and PaperTopBorder maps to TopBorder. Any lookup by name therefore
            ' has to use column 2 rather than column 0.
            selectedRow.Cells(0).Value = "ItemLeftBorder" : selectedRow.Cells(1).Value = "False" : selectedRow.Cells(2).Value = "blnItemLeftBorder"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellComboSetting = New DataGridViewComboBoxCell
            cellComboSetting.Items.AddRange("True", "False")
            selectedRow.Cells.Add(cellComboSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "ItemRightBorder" : selectedRow.Cells(1).Value = "False" : selectedRow.Cells(2).Value = "blnItemRightBorder"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellComboSetting = New DataGridViewComboBoxCell
            cellComboSetting.Items.AddRange("True", "False")
            selectedRow.Cells.Add(cellComboSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "ItemTopBorder" : selectedRow.Cells(1).Value = "False" : selectedRow.Cells(2).Value = "blnItemTopBorder"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellComboSetting = New DataGridViewComboBoxCell
            cellComboSetting.Items.AddRange("True", "False")
            selectedRow.Cells.Add(cellComboSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "ItemBottomBorder" : selectedRow.Cells(1).Value = "False" : selectedRow.Cells(2).Value = "blnItemBottomBorder"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellComboSetting = New DataGridViewComboBoxCell
            ' Each paper border row builds its own combo cell with its own list of line styles and
            ' starts at "None".
            cellComboSetting.Items.AddRange("None", "Solid", "Dashed", "Dotted", "Double")
            selectedRow.Cells.Add(cellComboSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "PaperTopBorder" : selectedRow.Cells(1).Value = "None" : selectedRow.Cells(2).Value = "TopBorder"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellComboSetting = New DataGridViewComboBoxCell
            cellComboSetting.Items.AddRange("None", "Solid", "Dashed", "Dotted", "Double")
            selectedRow.Cells.Add(cellComboSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "PaperBottomBorder" : selectedRow.Cells(1).Value = "None" : selectedRow.Cells(2).Value = "BottomBorder"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellComboSetting = New DataGridViewComboBoxCell
            cellComboSetting.Items.AddRange("None", "Solid", "Dashed", "Dotted", "Double")
            selectedRow.Cells.Add(cellComboSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "PaperRightBorder" : selectedRow.Cells(1).Value = "None" : selectedRow.Cells(2).Value = "RightBorder"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellComboSetting = New DataGridViewComboBoxCell
            cellComboSetting.Items.AddRange("None", "Solid", "Dashed", "Dotted", "Double")
            selectedRow.Cells.Add(cellComboSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "PaperLeftBorder" : selectedRow.Cells(1).Value = "None" : selectedRow.Cells(2).Value = "LeftBorder"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            ' The label carries the unit text, while the key in column 2 does not, so code
            ' matching on the key is unaffected by the label wording.
            selectedRow.Cells(0).Value = "HeaderHeight(mm)" : selectedRow.Cells(1).Value = 2.5 : selectedRow.Cells(2).Value = "HeaderHeight"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "FooterHeight(mm)" : selectedRow.Cells(1).Value = 2 : selectedRow.Cells(2).Value = "FooterHeight"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellTextSetting = New DataGridViewTextBoxCell
            selectedRow.Cells.Add(cellTextSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "ItemHeight(mm)" : selectedRow.Cells(1).Value = 0.17 : selectedRow.Cells(2).Value = "ItemHeight"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            ' Image rows use an image cell whose value starts as the ReportBlankBGImage resource.
            ' Every image row, from BGImage through FImage4, gets its own new cell.
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "BGImage" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "BGImage"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "HeaderImage" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "HeaderImage"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "BodyImage" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "BodyImage"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "FooterImage" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "FooterImage"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "HImage1" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "HImage1"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "HImage2" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "HImage2"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "HImage3" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "HImage3"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "HImage4" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "HImage4"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "FImage1" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "FImage1"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "FImage2" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "FImage2"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "FImage3" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "FImage3"
            dgvSettings.Rows.Add(selectedRow)

            selectedRow = New DataGridViewRow

            selectedRow.Cells.Add(New DataGridViewTextBoxCell)
            cellImageSetting = New DataGridViewImageCell
            selectedRow.Cells.Add(cellImageSetting)
            selectedRow.Cells.Add(New DataGridViewTextBoxCell)

            selectedRow.Cells(0).Value = "FImage4" : selectedRow.Cells(1).Value = My.Resources.ReportBlankBGImage : selectedRow.Cells(2).Value = "FImage4"
            dgvSettings.Rows.Add(selectedRow)
            'End of DataGridViewSettings

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+T on a report text box asks for confirmation and then puts back the text kept in its
    ''' Tag, discarding edits. Only the two report text box types react, and other senders fall
    ''' through. The sender is typed as Object, so the text and tag are read and set through late
    ''' binding.
    ''' </summary>
    Private Sub ReportItemTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            ' e.Control is true whenever Ctrl is held, so Ctrl+Shift+T and Ctrl+Alt+T also trigger
            ' the reset.
            If (e.KeyCode = Keys.T And e.Control) Then
                If TypeOf sender Is ReportTextBoxDCS Or TypeOf sender Is ReportItemTextBoxDCS Then
                    If MsgBox("This will reset the textbox content to its original state. All changes done will be lost. Are you sure to continue.", vbQuestion + vbYesNo) = vbYes Then
                        sender.text = sender.tag
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the row and column snapping after a report item changes size.
    ''' </summary>
    Private Sub ReportItemTextBox_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        AlignItemTextBox()

    End Sub

    ''' <summary>
    ''' Runs the same re-layout when the mouse button is released over an item, so an item moved
    ''' with the mouse is snapped once the button comes up.
    ''' </summary>
    Private Sub ReportItemTextBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        AlignItemTextBox()

    End Sub

    ''' <summary>
    ''' Snaps report items into at most two rows. The first pass places every item whose Top is no
    ''' lower than the first item's bottom edge on the first item's row, side by side. The second
    ''' pass moves all remaining items to one row just below and aligns each one with a first-row
    ''' item, copying that item's Left and Width. ReorderItemList supplies the order, so whichever
    ''' item it puts first anchors both rows.
    ''' </summary>
    Private Sub AlignItemTextBox()
        Try

            Dim rList As List(Of ReportItemTextBoxDCS) = ReorderItemList()

            Dim lastRowPos As Double = 0
            Dim lastColPos As Double = 0
            Dim newRowPos As Double = 0
            Dim lastHeight As Double = 0
            Dim lastWidth As Double

            Dim rLastList As New List(Of ReportItemTextBoxDCS)

            If rList.Count > 0 Then
                ' A value of -1 means no column position is set yet, so the first item placed in
                ' the row supplies it.
                lastColPos = -1
                ' The first row's Top is taken from the first item but never placed above 0. A
                ' first item at Top 3 starts the row at 3, while a negative Top becomes 0.
                lastRowPos = rList(0).Top

                If lastRowPos < 0 Then lastRowPos = 0

                ' An item belongs to the first row if its Top is at or above the first item's
                ' bottom edge. For example, a first item at Top 5 with Height 20 gives a cut-off
                ' of 25.
                lastHeight = rList(0).Height
                For i As Integer = 0 To rList.Count - 1
                    ' Continuing the example, a first item at Left 10 with Width 50 stays at Left
                    ' 10. A second item at Top 15, Left 100, Width 40 passes 15 <= 25 and moves to
                    ' Top 5, Left 60, directly after the first. An item at Top 40 is left for the
                    ' second pass.
                    If rList(i).Top <= (lastRowPos + lastHeight) Then
                        rList(i).Top = lastRowPos
                        ' Only the first placed item sets the starting column, clamped to 0. Each
                        ' later item goes right after the previous one, so gaps between first-row
                        ' items are closed.
                        If lastColPos < 0 Then lastColPos = rList(i).Left
                        If lastColPos < 0 Then lastColPos = 0
                        rList(i).Left = lastColPos
                        lastColPos += rList(i).Width
                        ' rLastList keeps the first-row items in placement order. Their Left
                        ' values never decrease along the list, and the second pass depends on
                        ' that.
                        rLastList.Add(rList(i))
                    End If
                Next
                lastWidth = -1
                lastColPos = -1
                ' The first item now sits at lastRowPos, so the second row starts one unit below
                ' its bottom edge: 5 + 20 + 1 = 26 in the example. The row height is taken from
                ' the first item alone.
                newRowPos = rList(0).Top + rList(0).Height + 1
                For i As Integer = 0 To rList.Count - 1
                    ' The first pass set every first-row item to Top = lastRowPos, so this test
                    ' picks exactly the items that pass skipped. All of them go to the same row at
                    ' newRowPos, however far down they started.
                    If rList(i).Top > lastRowPos Then
                        rList(i).Top = newRowPos

                        If lastColPos < 0 Then lastColPos = rList(i).Left
                        If lastColPos < 0 Then lastColPos = 0

                        ' The loop keeps the last first-row item whose Left is at or left of this
                        ' item's Left; because rLastList runs left to right, that is the nearest
                        ' column to the left. For example, with first-row items at Left 10 (Width
                        ' 50) and Left 60 (Width 40), an item at Left 75 takes Left 60 and Width
                        ' 40 and moves to Top 26.
                        For Each rLast As ReportItemTextBoxDCS In rLastList
                            If rLast.Left <= rList(i).Left Then
                                lastColPos = rLast.Left
                                lastWidth = rLast.Width
                            End If
                        Next

                        rList(i).Left = lastColPos

                        rList(i).Width = lastWidth

                        ' The running position matters only when no first-row item matches the
                        ' next item. Otherwise that item's match overwrites it.
                        lastColPos += rList(i).Width

                    End If
                Next

            End If
        Catch ex As Exception
            ' Errors during layout, including ones raised by ReorderItemList, are shown in a
            ' message box. Items already moved keep their new places.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub pnlPageHeader_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

#Region "Panel and Ruler Movements for formating purposes"

    ''' <summary>
    ''' Moving or resizing the header, and moving the body, all re-stack the three panels. Setting
    ''' panel positions inside AlignPanels raises these events again. The nested call assigns the
    ''' same values, and LocationChanged fires only when a location actually changes, so the
    ''' repetition stops after one extra pass.
    ''' </summary>
    Private Sub pnlPageHeader_LocationChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlPageHeader.LocationChanged
        AlignPanels()
    End Sub

    Private Sub pnlPageHeader_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlPageHeader.SizeChanged
        AlignPanels()
    End Sub

    ''' <summary>
    ''' Lays the header, body and footer panels out as a column inside pnlMain. It sizes them from
    ''' the page width and the two side margins held in dgvSettings rows 1, 2 and 3.
    ''' </summary>
    Private Sub AlignPanels()
        Try

            ' The form's handle is created before Load fills the settings grid, so events raised
            ' while the controls are being built would read missing rows. Those calls are skipped
            ' here.
            If IsHandleCreated = False Then Exit Sub

            pnlPageHeader.Left = 1
            pnlBody.Left = 1
            pnlPageFooter.Left = 1

            pnlPageHeader.Top = 1
            ' Each panel starts where the previous one ends. A change in header height therefore
            ' pushes the body and footer down by the same amount, while the body's own height is
            ' kept.
            pnlBody.Top = pnlPageHeader.Top + pnlPageHeader.Height
            pnlPageFooter.Top = pnlBody.Top + pnlBody.Height

            ' The printable width is PageWidth minus both margins, multiplied by 72; for example,
            ' (8 - 0.5 - 0.5) * 72 = 504. Val reads the leading number in the cell text and gives
            ' 0 when the text does not start with one. The product is converted to Integer, which
            ' rounds away any fraction.
            Dim paperMarginWidth As Integer = (Val(dgvSettings.Item(1, 1).Value.ToString) - Val(dgvSettings.Item(1, 2).Value.ToString) - Val(dgvSettings.Item(1, 3).Value.ToString)) * 72

            ' pnlMain sits 2 units below the bottom of the ruler.
            pnlMain.Top = lblRuler.Top + lblRuler.Height + 2
            ' Each panel is the printable width plus a third of it: 504 + 168 = 672 in the
            ' example. pnlMain is 2 wider, at 674, so panels placed at Left 1 have one unit of
            ' space on each side.
            pnlMain.Width = paperMarginWidth + (paperMarginWidth / 3) + 2


            pnlPageHeader.Width = paperMarginWidth + (paperMarginWidth / 3)
            pnlBody.Width = paperMarginWidth + (paperMarginWidth / 3)
            pnlPageFooter.Width = paperMarginWidth + (paperMarginWidth / 3)


        Catch ex As Exception
            ' Failures, such as the settings rows not being present yet, show their message with "
            ' Designer" appended.
            MsgBox(ex.Message + " Designer")
        End Try
    End Sub

    ''' <summary>
    ''' This also runs when AlignPanels itself moves the body after a header height change. In that
    ''' case the nested call finds every panel already in place.
    ''' </summary>
    Private Sub pnlBody_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlBody.LocationChanged
        AlignPanels()

    End Sub

#End Region


End Class
