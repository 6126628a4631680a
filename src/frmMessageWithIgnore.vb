''' <summary>
''' A confirmation dialog whose Message and ShowCancel properties read and write the label text and
''' the Cancel button's visibility directly, holding no state of their own. Each button stores OK or
''' Cancel in DialogResult before closing, so a ShowDialog caller gets the choice back.
''' </summary>
Public Class frmMessageWithIgnore

    Property Message() As String
        Get
            Return lblConfirmMessage.Text
        End Get
        Set(ByVal Value As String)
            lblConfirmMessage.Text = Value
        End Set
    End Property

    Property ShowCancel() As Boolean
        Get
            Return btnCancel.Visible
        End Get
        Set(ByVal value As Boolean)
            btnCancel.Visible = value
        End Set
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class
