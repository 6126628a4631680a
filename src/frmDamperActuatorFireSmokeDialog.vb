''' <summary>
''' Dialog that closes with OK or Cancel, opens its link label's text when the label is clicked, and
''' loads translated texts for its controls when it loads.
''' </summary>
Public Class frmDamperActuatorFireSmokeDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub linkLabel1_Clicked(sender As Object, e As EventArgs) Handles LinkLabel1.Click
        Try
            ' The whole label text is the link target. Any failure to open it is silently ignored,
            ' so the dialog stays open.
            Dim FSLink As New LinkLabel.Link(1, LinkLabel1.Text.Length, LinkLabel1.Text)
            System.Diagnostics.Process.Start(FSLink.LinkData.ToString)
        Catch
        End Try
    End Sub

    Private Sub frmDamperActuatorFireSmokeDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
    End Sub
End Class
