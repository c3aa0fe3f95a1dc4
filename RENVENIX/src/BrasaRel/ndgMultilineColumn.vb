Namespace BrasaRel
    ''' <summary>
    ''' Colonna di testo della griglia che va a capo dentro la cella.
    ''' </summary>
    Public Class ndgMultilineColumn
        Inherits DataGridTextBoxColumn

        ''' <summary>
        ''' Setting the editing TextBox to multiline with word wrap makes text typed during editing
        ''' wrap the same way it does when painted.
        ''' </summary>
        Public Sub New()
            TextBox.Multiline = True
            TextBox.WordWrap = True
        End Sub

        Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, _
                                      ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
            Dim valore As Object = GetColumnValueAtRow(source, rowNum)
            ' DBNull or Nothing shows NullText. Any other value is formatted with the column's
            ' Format string.
            Dim testo As String = If(IsDBNull(valore) OrElse valore Is Nothing, NullText, Strings.Format(valore, Me.Format))
            g.FillRectangle(backBrush, bounds)
            ' Drawing into a RectangleF built from the cell bounds makes DrawString wrap the text
            ' at the cell width. The row height is not changed here.
            g.DrawString(testo, DataGridTableStyle.DataGrid.Font, foreBrush, New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height))
        End Sub
    End Class
End Namespace
