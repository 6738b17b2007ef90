''' <summary>
''' Handlers take the sender first, then a DataGridFormatCellEventArgs.
''' </summary>
Public Delegate Sub FormatCellEventHandler(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)
