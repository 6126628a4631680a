''' <summary>
''' A dialog showing the formulas the damper actuator selector sizes with (area, velocity and
''' required torque).
''' </summary>
Public Class frmFormulasDialog

    ''' <summary>
    ''' Applies translated text to this dialog's controls, so call it before showing the dialog.
    ''' </summary>
    Public Sub Initialize()
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
