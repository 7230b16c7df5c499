''' <summary>
''' Keeps named fields as rows of a DataGridView, each row a MyDataGridRow carrying a LinkID.
''' AddField appends a row unless column 0 already holds that name, and starts its value at 0.
''' SetValue and GetValue then find a row by LinkID and write or read column 1. The grid must be
''' set, by the constructor or GridName, before any other call.
''' </summary>
Public Class clsCalculationGrid
    Enum FieldType
        mFieldName
        mValue
        mCalculation
        mFormula
    End Enum

    Dim dgv As DataGridView
    Public Property GridName() As DataGridView
        Get
            Return dgv
        End Get
        Set(ByVal value As DataGridView)
            dgv = value
        End Set
    End Property
    Public Function AddField(ByVal FieldName As String, ByVal LinkID As Integer, ByVal Calculation As String, ByVal Formula As String, Optional ByVal blnVisible As Boolean = True) As Boolean
        Try
            Dim I As Integer
            Dim mRow As New MyDataGridRow
            ' Cells 0, 1, 3 and 4 are written below, so at least five columns must exist; cell 2
            ' stays empty.
            If dgv.ColumnCount < 5 Then dgv.ColumnCount = 5
            ' Names must be unique: a match returns False and leaves the grid unchanged.
            For I = 0 To dgv.RowCount - 1
                If dgv.Rows(I).Cells(0).Value IsNot Nothing Then
                    If dgv.Rows(I).Cells(0).Value.ToString = FieldName.ToString Then
                        Return False
                    End If
                End If
            Next
            ' CreateCells sizes the row to the grid's current columns, so it must follow the
            ' column step.
            mRow.CreateCells(dgv)
            mRow.LinkID = LinkID
            mRow.Cells(0).Value = FieldName.ToString
            mRow.Cells(1).Value = 0
            mRow.Cells(3).Value = Calculation
            mRow.Cells(4).Value = Formula
            dgv.AllowUserToAddRows = False
            mRow.Visible = blnVisible
            dgv.Rows.Add(mRow)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function SetValue(ByVal LinkID As Integer, ByVal Value As String) As Boolean
        Try
            Dim Row As New DataGridViewRow
            For Each Row In dgv.Rows
                ' The cast throws on any row that is not a MyDataGridRow, and the Catch turns that
                ' into False.
                Dim mRow As MyDataGridRow = Row
                ' The first row with this LinkID wins, since AddField never checks LinkIDs for
                ' duplicates.
                If mRow.LinkID = LinkID Then Row.Cells(1).Value = Value : Return True
            Next
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function GetValue(ByVal LinkID As Integer) As String
        Dim Row As New DataGridViewRow
        Try
            For Each Row In dgv.Rows
                Dim mRow As MyDataGridRow = Row
                ' A new field returns "0"; a missing LinkID or any exception returns "".
                If mRow.LinkID = LinkID Then Return Row.Cells(1).Value.ToString
            Next
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Sub New()

    End Sub
    Public Sub New(ByVal dgv As DataGridView)
        GridName = dgv
    End Sub
End Class
