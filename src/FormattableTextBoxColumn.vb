''' <summary>
''' Lets a grid text column's colours be chosen per cell. Before each cell is painted, it raises
''' SetCellFormat with the row, its own column index and the cell value. It then applies any brushes
''' a handler set, paints through the base class, and finally disposes the brushes or font the
''' handler marked for disposal.
''' </summary>
Public Class FormattableTextBoxColumn
    Inherits System.Windows.Forms.DataGridTextBoxColumn

    Public Event SetCellFormat As FormatCellEventHandler

    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        Dim e As DataGridFormatCellEventArgs = Nothing
        Dim DGTS As DataGridTableStyle

        Dim Col As Integer
        Dim show As Boolean

        'find the column number
        DGTS = Me.DataGridTableStyle
        ' The index is this column's position within its table style, so handlers see 0 for the
        ' first style added.
        Col = DGTS.GridColumnStyles.IndexOf(Me)

        e = New DataGridFormatCellEventArgs(rowNum, Col, Me.GetColumnValueAtRow(source, rowNum))
        RaiseEvent SetCellFormat(Me, e)

        show = True

        ' A brush that no handler set keeps the grid's default, so handlers only need to set what
        ' they change.
        If Not e.BackBrush Is Nothing Then
            backBrush = e.BackBrush
        End If

        If Not e.ForeBrush Is Nothing Then
            foreBrush = e.ForeBrush
        End If

        If show Then
            'now call the base control's paint function
            MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
        End If

        ' Disposal comes after painting because the base Paint still uses the brushes; shared
        ' system brushes such as those from Brushes must keep their dispose flags false.
        If Not e Is Nothing Then
            If (e.BackBrushDispose) Then
                e.BackBrush.Dispose()
            End If

            If (e.ForeBrushDispose) Then
                e.ForeBrush.Dispose()
            End If

            If (e.TextFontDispose) Then
                e.TextFont.Dispose()
            End If
        End If
    End Sub

End Class
