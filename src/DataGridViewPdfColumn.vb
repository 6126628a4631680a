' Provides a DataGridView text column whose cells draw a small PDF icon at their right edge when a
' caller-supplied delegate accepts the cell text, and show a hand cursor over that 20-pixel strip.
' The column creates the cell template and hands it the shared image, and Clone carries the image
' and delegate into each cell made from the template. SetPdfDelegate must be called before any
' cell paints non-empty text or sees mouse movement, because both paths invoke the delegate.
Option Strict On
Public Class DataGridViewPdfColumn
  Inherits DataGridViewTextBoxColumn

  ''' <summary>
  ''' One image is loaded once and shared by every column and cell. It stays Nothing until
  ''' DalvirixGlobals.Current exists, so a column built earlier holds Nothing.
  ''' </summary>
  Private Shared mvarPdfImage As Image

  Public Delegate Function HasPdf(strValue As String) As Boolean
  Public Sub SetPdfDelegate(fn As HasPdf)
    ' Only cells cloned from the template after this call receive the delegate; existing cells
    ' keep what they had.
    DirectCast(CellTemplate, DataGridVewPdfCell).HasPdfDelegate = fn
  End Sub

  Public Shared ReadOnly Property PdfImage() As Image
    Get
      If mvarPdfImage Is Nothing AndAlso DalvirixGlobals.Current IsNot Nothing Then
        mvarPdfImage = Image.FromFile((DalvirixGlobals.Current.ApplicationPath(True) & "Resources\pdficon_small.png").Replace("\", "/"))
      End If
      Return mvarPdfImage
    End Get
  End Property
  Public Sub New()

    CellTemplate = New DataGridVewPdfCell
    DirectCast(CellTemplate, DataGridVewPdfCell).PdfImage = PdfImage

  End Sub
End Class

Public Class DataGridVewPdfCell
  Inherits DataGridViewTextBoxCell

  Public PdfImage As Image
  Public HasPdfDelegate As DataGridViewPdfColumn.HasPdf

  Public Overrides Function Clone() As Object

    ' The base Clone does not copy these custom fields, so they are copied by hand; without this
    ' step, cells in new rows would lack the image and the delegate.
    Dim dataGridViewCell As DataGridVewPdfCell = DirectCast(MyBase.Clone(), DataGridVewPdfCell)
    dataGridViewCell.PdfImage = Me.PdfImage
    dataGridViewCell.HasPdfDelegate = Me.HasPdfDelegate
    Return dataGridViewCell

  End Function

  Protected Overrides Sub OnMouseMove(ByVal e As DataGridViewCellMouseEventArgs)

    MyBase.OnMouseMove(e)
    Dim currentCell As DataGridViewCell = Me.DataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex)
    If currentCell.Value Is Nothing OrElse currentCell.Value.ToString = String.Empty Then
      Return
    End If
    Dim strFormatted As String = currentCell.FormattedValue.ToString
    If strFormatted.EndsWith("...") OrElse Not HasPdfDelegate(strFormatted) Then
      Return
    End If
    ' e.Location is relative to the cell, so the last 20 pixels of the column width match the
    ' strip where Paint draws the icon; with a width of 120, an X of 100 or more shows a hand.
    If e.Location.X < (currentCell.OwningColumn.Width - 20) Then
      Me.DataGridView.Cursor = Cursors.Arrow
    Else
      Me.DataGridView.Cursor = Cursors.Hand
    End If

  End Sub


  Protected Overrides Sub OnMouseLeave(rowIndex As Integer)

    MyBase.OnMouseLeave(rowIndex)
    ' Resetting the cursor on leave stops the hand from staying after the pointer exits the cell.
    Me.DataGridView.Cursor = Cursors.Arrow

  End Sub
  Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, cellState As DataGridViewElementStates, ByVal value As Object,
                                ByVal formattedValue As Object, errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)

    MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
    ' Do not paint when cell is empty
    If (paintParts And DataGridViewPaintParts.ContentForeground) = DataGridViewPaintParts.ContentForeground AndAlso
      formattedValue.ToString <> String.Empty AndAlso Not formattedValue.ToString.EndsWith("...") AndAlso HasPdfDelegate(formattedValue.ToString) Then

      ' The icon is drawn at its own size, 20 pixels in from the right edge and 1 pixel below the
      ' top.
      graphics.DrawImage(Me.PdfImage, cellBounds.X + cellBounds.Width - 20, cellBounds.Y + 1)

    End If

  End Sub

End Class
