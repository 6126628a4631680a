''' <summary>
''' A dialog to display damper valve product recommendations
''' </summary>
''' <remarks></remarks>
Public Class frmRecommendationsDialog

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
