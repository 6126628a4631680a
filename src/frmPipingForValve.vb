''' <summary>
''' Tells the user, after a valve with a piping package option is added, that the package is
''' configured from the schedule. The caller stores chkConfirmAsk as
''' DalvirixIgnoredSettings.IgnorePipingInfo.
''' </summary>
Public Class frmPipingForValve

    Public Sub Initialize()
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
