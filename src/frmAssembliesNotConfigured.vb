''' <summary>
''' Lists the schedule rows whose P-code or setup code is still to be chosen (the text from
''' ScheduleDataManager.ValidateSchedulesForSaving) and asks whether to go on. No stops the
''' caller.
''' </summary>
Public Class frmAssembliesNotConfigured

    Public Sub Initialize(strMessage As String)
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
        txtAssembliesNotConfigured.Text = strMessage
    End Sub

    Private Sub btnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

End Class
