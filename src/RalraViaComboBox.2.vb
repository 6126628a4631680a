''' <summary>
''' A ComboBox whose constructor and wheel handling defer to the base.
''' </summary>
Public Class RalraViaComboBox
    Inherits ComboBox

    Public Sub New()
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseWheel(e)
    End Sub
End Class
