' A ComboBox subclass whose wheel override only forwards to the base behavior.
Imports System.Windows.Forms

Public Class RalraViaComboBox
    Inherits ComboBox

    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseWheel(e)
    End Sub
End Class
