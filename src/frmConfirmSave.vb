''' <summary>
''' Asks Yes, No or Cancel: each button stores the matching DialogResult and hides the form, letting
''' the caller read the choice once the dialog returns.
''' </summary>
Public Class frmConfirmSave

    Public Sub Initialize()
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
        ' Pressing Enter then counts as Yes.
        Me.AcceptButton = btnYes
    End Sub

    Private Sub btnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Hide()
    End Sub

    Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

End Class
