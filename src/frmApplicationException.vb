''' <summary>
''' Form that, on load, passes itself and an empty string to
''' DalvirixTextTranslations.LoadTextTranslationsForControl, and closes when OK is clicked.
''' </summary>
Public Class frmApplicationException

    Private Sub frmApplicationException_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.Close()

    End Sub

End Class
