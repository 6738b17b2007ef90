''' <summary>
''' Handlers take the sender first, then a DataGridFormatCellEventArgs.
''' </summary>
Public Delegate Sub FormatCellEventHandler(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)

''' <summary>
''' The cell being painted, and the brushes and font a handler chooses for it. A Dispose flag asks
''' the column to dispose that object once the cell is painted.
''' </summary>
Public Class DataGridFormatCellEventArgs
    Inherits EventArgs

    Public ReadOnly Row As Integer
    Public ReadOnly Column As Integer
    Public BackBrush As Brush
    Public ForeBrush As Brush
    Public TextFont As Font
    Public BackBrushDispose As Boolean
    Public ForeBrushDispose As Boolean
    Public TextFontDispose As Boolean

    Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
        Me.Row = row
        Me.Column = column
    End Sub
End Class
