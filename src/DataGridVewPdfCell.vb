''' <summary>
''' Extends the text-box cell so that, after normal painting, the shared PDF icon is drawn in the
''' rightmost 20 pixels whenever the formatted text is non-empty, does not end in "..." and
''' HasPdfDelegate accepts it. Mouse moves over that same strip switch the grid cursor to a hand,
''' and leaving the cell restores the arrow. Clone copies both fields because the grid builds each
''' row's cells by cloning the column's template.
''' </summary>
Public Class DataGridVewPdfCell
    Inherits DataGridViewTextBoxCell

    Public PdfImage As Drawing.Image
    Public HasPdfDelegate As DataGridViewPdfColumn.HasPdf

#Region " Public Constructors "

    Public Overrides Function Clone() As Object
        Dim cell As DataGridVewPdfCell = DirectCast(MyBase.Clone, DataGridVewPdfCell)
        cell.PdfImage = PdfImage
        cell.HasPdfDelegate = HasPdfDelegate
        Return cell
    End Function

#End Region

#Region " Overridden Methods "

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim nRow As Integer = e.RowIndex
        Dim nCol As Integer = e.ColumnIndex
        Dim cell As DataGridViewCell = Me.DataGridView.Rows(nRow).Cells(nCol)
        ' The delegate is called without a Nothing check, so it must be set before any cell with a
        ' value is hovered or painted; text ending in "..." gets neither icon nor hand cursor.
        If Not cell.Value Is Nothing AndAlso cell.Value.ToString <> String.Empty AndAlso _
            Not Me.FormattedValue.ToString.EndsWith("...") AndAlso HasPdfDelegate(Me.FormattedValue.ToString) Then

            ' e.Location is relative to the cell: with a width of 100, X from 80 upward shows the
            ' hand, which matches the icon drawn at Width - 20.
            If e.Location.X >= cell.OwningColumn.Width - 20 Then
                Me.DataGridView.Cursor = Cursors.Hand
            Else
                Me.DataGridView.Cursor = Cursors.Arrow
            End If
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal rowIndex As Integer)
        MyBase.OnMouseLeave(rowIndex)
        Me.DataGridView.Cursor = Cursors.Arrow
    End Sub

    Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal cellBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal cellState As System.Windows.Forms.DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)

        If (paintParts And DataGridViewPaintParts.ContentForeground) = DataGridViewPaintParts.ContentForeground AndAlso Not formattedValue.ToString = String.Empty AndAlso _
            Not formattedValue.ToString.EndsWith("...") AndAlso HasPdfDelegate(formattedValue.ToString) Then
            graphics.DrawImage(PdfImage, cellBounds.X + (cellBounds.Width - 20), cellBounds.Y + 1)
        End If
    End Sub

#End Region

End Class
