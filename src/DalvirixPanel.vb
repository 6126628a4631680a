''' <summary>
''' Returns the current scroll position, so focusing a child control never scrolls the panel.
''' </summary>
Public Class DalvirixPanel
    Inherits Panel
    Protected Overrides Function ScrollToControl(activeControl As Control) As Point
        Return Me.AutoScrollPosition
    End Function
End Class
