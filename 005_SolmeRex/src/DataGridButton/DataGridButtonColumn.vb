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
''' Signature for handlers of a cell button click.
''' </summary>
Public Delegate Sub DataGridCellButtonClickEventHandler(ByVal sender As Object, ByVal e As DataGridCellButtonClickEventArgs)

End Namespace
