''' <summary>
''' Confirmation dialog: Initialize loads translated control text, and the OK and Cancel buttons
''' each set DialogResult and then close the form, so the caller can read the choice.
''' </summary>
Public Class frmConfirmDelete
    Public Sub Initialize(ByVal boolHasAccessories As Boolean)
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' DialogResult is set before Close, so the value is already in place when a ShowDialog
        ' caller resumes.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmConfirmDelete_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
