Namespace DataGridButton
''' <summary>
''' Identifies the clicked cell button by row and column index.
''' </summary>
Public Class DataGridCellButtonClickEventArgs
    Inherits EventArgs
    Dim _row As Integer, _col As Integer
    Public Sub New(ByVal row As Integer, ByVal col As Integer)
        _row = row
        _col = col
    End Sub
    Public ReadOnly Property RowIndex() As Integer
        Get
            Return _row
        End Get
    End Property
    Public ReadOnly Property [ColIndex]() As Integer
        Get
            Return _col
        End Get
    End Property
End Class

''' <summary>
''' Grid column that draws a button in each of its cells, captioned with NullText. The owner wires
''' HandleMouseDown and HandleMouseUp to the grid's mouse events; a press and release on the same
''' cell of this column raises CellButtonClicked with that row and column.
''' </summary>
Public Class DataGridButtonColumn
    Inherits DataGridTextBoxColumn

    Public Event CellButtonClicked As DataGridCellButtonClickEventHandler

    Private _col As Integer
    Private _pressedRow As Integer = -1

    Public Sub New(ByVal colNum As Integer)
        _col = colNum
    End Sub

    Public Sub HandleMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim hti As DataGrid.HitTestInfo = CType(sender, DataGrid).HitTest(e.X, e.Y)
        _pressedRow = -1
        If hti.Type = DataGrid.HitTestType.Cell AndAlso hti.Column = _col Then _pressedRow = hti.Row
    End Sub

    Public Sub HandleMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim hti As DataGrid.HitTestInfo = CType(sender, DataGrid).HitTest(e.X, e.Y)
        Dim iRow As Integer = _pressedRow
        _pressedRow = -1
        If iRow >= 0 AndAlso hti.Type = DataGrid.HitTestType.Cell AndAlso hti.Column = _col AndAlso hti.Row = iRow Then
            RaiseEvent CellButtonClicked(Me, New DataGridCellButtonClickEventArgs(iRow, _col))
        End If
    End Sub

    ' The cell holds a button, so no text box is opened for editing it.
    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        g.FillRectangle(backBrush, bounds)
        ControlPaint.DrawButton(g, bounds, If(rowNum = _pressedRow, ButtonState.Pushed, ButtonState.Normal))
        TextRenderer.DrawText(g, NullText, DataGridTableStyle.DataGrid.Font, bounds, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class

''' <summary>
''' Signature for handlers of a cell button click.
''' </summary>
Public Delegate Sub DataGridCellButtonClickEventHandler(ByVal sender As Object, ByVal e As DataGridCellButtonClickEventArgs)

End Namespace
