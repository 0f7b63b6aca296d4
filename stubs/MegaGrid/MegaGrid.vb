' Stand-in for the third-party grid NET.MegaGrid.GridControl, which no package registry serves. It is a
' WinForms DataGridView with a check box on each row and the members the program calls: the rows are laid
' out from RowsCount, each cell shows the text it is given, and a user's tick raises MGClickCheckBox.
Namespace NET.MegaGrid

    Public Class CheckBoxEventArgs
        Inherits EventArgs
    End Class

    Public Class GridControl
        Inherits UserControl
        Private ReadOnly grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .ColumnHeadersVisible = False, .ReadOnly = True}
        Private _rowsCount As Integer
        Private laidOut As Boolean
        Private resizing As Boolean
        Public Event MGClickCheckBox(sender As Object, e As CheckBoxEventArgs)

        Public Sub New()
            grid.Columns.Add(New DataGridViewCheckBoxColumn)
            Controls.Add(grid)
            AddHandler grid.CellClick, AddressOf OnCellClick
        End Sub

        ''' <summary>The ticked state flips, then the event tells of it.</summary>
        Private Sub OnCellClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.ColumnIndex <> 0 OrElse e.RowIndex < 0 Then Return
            Dim cell = grid.Rows(e.RowIndex).Cells(0)
            cell.Value = Not CBool(cell.Value)
            RaiseEvent MGClickCheckBox(Me, New CheckBoxEventArgs)
        End Sub

        ''' <summary>The number of rows; once the grid is laid out, a new count adds or drops rows at the end.</summary>
        Public Property RowsCount As Integer
            Get
                Return _rowsCount
            End Get
            Set(value As Integer)
                _rowsCount = value
                If Not laidOut Then Return
                While grid.Rows.Count > value
                    grid.Rows.RemoveAt(grid.Rows.Count - 1)
                End While
                If grid.Rows.Count < value Then grid.Rows.Add(value - grid.Rows.Count)
            End Set
        End Property

        Public Property RowHeight As Integer
            Get
                Return grid.RowTemplate.Height
            End Get
            Set(value As Integer)
                grid.RowTemplate.Height = value
            End Set
        End Property

        ''' <summary>Lays the grid out anew with RowsCount empty, unticked rows.</summary>
        Public Sub ConfigureAllGrids()
            grid.Rows.Clear()
            laidOut = True
            RowsCount = _rowsCount
        End Sub

        Public Sub ConfigureRow(parentRow As Integer, row As Integer, tag As Integer, isChecked As Boolean)
            grid.Rows(row).Tag = {parentRow, tag}
            grid.Rows(row).Cells(0).Value = isChecked
        End Sub

        ''' <summary>
        ''' Shows text in a cell; col counts the text columns from 0. The formatting arguments are not used. The
        ''' columns are fitted to their text once the caller has configured its cells.
        ''' </summary>
        Public Sub ConfigureCellText(parentRow As Integer, childGrid As Integer, row As Integer, col As Integer, text As String,
                                     bold As Boolean, fontName As String, italic As Boolean, foreColor As String,
                                     underline As Boolean, backColor As String, wrap As Boolean,
                                     hAlign As Integer, vAlign As Integer, imageIndex As Integer)
            While grid.Columns.Count < col + 2
                grid.Columns.Add(New DataGridViewTextBoxColumn)
            End While
            grid.Rows(row).Cells(col + 1).Value = text
            If Not resizing AndAlso IsHandleCreated Then
                resizing = True
                BeginInvoke(Sub()
                                resizing = False
                                grid.AutoResizeColumns()
                            End Sub)
            End If
        End Sub

        ''' <summary>-2 while no grid is laid out, else the index of the grid shown (0).</summary>
        Public Function GetCurrGridIndex() As Integer
            Return If(laidOut, 0, -2)
        End Function

        Private Function CheckedRows(gridIndex As Integer) As List(Of DataGridViewRow)
            Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) gridIndex = 0 AndAlso CBool(r.Cells(0).Value)).ToList()
        End Function

        Public Function GetCheckedRowsCount(gridIndex As Integer) As Integer
            Return CheckedRows(gridIndex).Count
        End Function

        ''' <summary>The n-th ticked row of the grid: the parent row it was configured with, its index and its tag.</summary>
        Public Sub GetCheckedRowAt(gridIndex As Integer, n As Integer, ByRef parentRow As Integer, ByRef row As Integer, ByRef tag As Integer)
            Dim r = CheckedRows(gridIndex)(n)
            parentRow = r.Tag(0)
            row = r.Index
            tag = r.Tag(1)
        End Sub

        Public Sub SetCheckedRows(gridIndex As Integer, isChecked As Boolean)
            If gridIndex <> 0 Then Return
            For Each r As DataGridViewRow In grid.Rows
                r.Cells(0).Value = isChecked
            Next
        End Sub

        Public Sub SetCheckedRow(parentRow As Integer, gridIndex As Integer, row As Integer, isChecked As Boolean)
            If gridIndex = 0 AndAlso row < grid.Rows.Count Then grid.Rows(row).Cells(0).Value = isChecked
        End Sub
    End Class
End Namespace
