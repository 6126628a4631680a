' Makes a DataGridView button column whose cells draw a themed push button with an image on it
' instead of text. The column stores the image and also sets it on its cell template. New cells
' are cloned from that template, and Clone copies the image onto each copy. Each cell tracks a
' push-button state that follows mouse enter, leave, down and up. When that state changes, the
' cell invalidates itself so Paint redraws the button to match. GetValue returns Nothing, so the
' cells show no value.
Imports System.Windows.Forms.VisualStyles

Public Class DataGridViewImageButtonColumn
    Inherits DataGridViewButtonColumn

    Private mvarImage As Image
    Public Property Image() As Image
        Get
            Return (mvarImage)
        End Get
        Set(ByVal value As Image)
            mvarImage = value
            ' Cells added later are copies of the template, so they pick up this image. Cells
            ' already in the grid keep whatever image they had.
            DirectCast(MyBase.CellTemplate, DataGridViewImageButtonCell).Image = value
        End Set
    End Property

    Public Sub New()
        ' The template must be an image button cell before Image is set, because the setter casts
        ' it with DirectCast.
        CellTemplate = New DataGridViewImageButtonCell
    End Sub

End Class

Public Class DataGridViewImageButtonCell
    Inherits DataGridViewButtonCell

    Private mvarImage As Image
    Public Property Image() As Image
        Get
            Return (mvarImage)
        End Get
        Set(ByVal value As Image)
            mvarImage = value
        End Set
    End Property

    Private mvarButtonState As PushButtonState
    Public Property ButtonState() As PushButtonState
        Get
            Return (mvarButtonState)
        End Get
        Set(value As PushButtonState)
            If mvarButtonState <> value Then
                mvarButtonState = value
                ' A cell that is not yet in a grid only stores the new state, because there is no
                ' grid to repaint.
                If DataGridView Is Nothing Then Return
                DataGridView.InvalidateCell(ColumnIndex, RowIndex)
            End If
        End Set
    End Property

    Private mvarDisplayButton As Boolean
    Public Property DisplayButton() As Boolean
        Get
            Return (mvarDisplayButton)
        End Get
        Set(value As Boolean)
            mvarDisplayButton = value
        End Set
    End Property

    Public Sub New()
        ' The constructor runs before the cell joins a grid, so this assignment only sets the
        ' field and triggers no invalidation.
        ButtonState = PushButtonState.Normal
        DisplayButton = True
    End Sub

    ''' <summary>
    ''' Returning Nothing means the cell has no value, and Paint never uses value or formattedValue.
    ''' </summary>
    Protected Overrides Function GetValue(rowIndex As Integer) As Object
        Return Nothing
    End Function

    Public Overrides Function Clone() As Object
        ' Only Image is copied onto the clone here; ButtonState and DisplayButton are not copied
        ' by this method.
        Dim DataGridViewCell As DataGridViewImageButtonCell = MyBase.Clone
        DataGridViewCell.Image = Image
        Return DataGridViewCell
    End Function

    Protected Overrides Sub OnMouseEnter(rowIndex As Integer)
        MyBase.OnMouseEnter(rowIndex)
        ButtonState = PushButtonState.Hot
    End Sub

    Protected Overrides Sub OnMouseLeave(rowIndex As Integer)
        MyBase.OnMouseLeave(rowIndex)
        ButtonState = PushButtonState.Normal
    End Sub

    Protected Overrides Sub OnMouseDown(e As DataGridViewCellMouseEventArgs)
        MyBase.OnMouseDown(e)
        ButtonState = PushButtonState.Pressed
    End Sub

    Protected Overrides Sub OnMouseUp(e As DataGridViewCellMouseEventArgs)
        MyBase.OnMouseUp(e)
        ' The pointer is still over the cell on release, so the button returns to Hot rather than
        ' Normal.
        ButtonState = PushButtonState.Hot
    End Sub

    Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, elementState As DataGridViewElementStates, value As Object,
                                  formattedValue As Object, errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)

        If (paintParts And DataGridViewPaintParts.Background) = DataGridViewPaintParts.Background Then
            Dim cellBackground As SolidBrush = New SolidBrush(cellStyle.BackColor)
            graphics.FillRectangle(cellBackground, cellBounds)
            cellBackground.Dispose()
        End If

        If (paintParts And DataGridViewPaintParts.Border) = DataGridViewPaintParts.Border Then PaintBorder(graphics, clipBounds, cellBounds, cellStyle, advancedBorderStyle)

        ' When DisplayButton is False, only the background and border are painted.
        If DisplayButton = False Then Return

        Dim buttonArea As Rectangle = cellBounds
        ' The button is moved inside the cell's border widths. For example, with 1-pixel borders,
        ' a 100x22 cell at (0,0) becomes a 99x21 button at (1,1).
        Dim buttonAdjustment As Rectangle = Me.BorderWidths(advancedBorderStyle)

        buttonArea.X += buttonAdjustment.X
        buttonArea.Y += buttonAdjustment.Y
        buttonArea.Height -= buttonAdjustment.Height
        buttonArea.Width -= buttonAdjustment.Width

        Dim buttonAdjustmentImage As New Rectangle
        ' The image sits 6 pixels right and 4 down from the button's corner, at its own width and
        ' one pixel taller. Image must be set before a visible button paints.
        buttonAdjustmentImage.X = buttonArea.X + 6
        buttonAdjustmentImage.Y = buttonArea.Y + 4
        buttonAdjustmentImage.Width = Image.Width
        buttonAdjustmentImage.Height = Image.Height + 1

        ' The button is drawn first so the image lands on top. False means no focus rectangle is
        ' drawn.
        ButtonRenderer.DrawButton(graphics, buttonArea, False, ButtonState)
        graphics.DrawImage(Image, buttonAdjustmentImage)
    End Sub

End Class
