''' <summary>
''' A modal yes/no message box. Message fills the label, and ShowCancel toggles the No button. Each
''' button sets DialogResult and closes the form, and control texts are translated on load.
''' </summary>
Public Class frmValveTaggingMessage

    Public Property Message As String
        Set(value As String)
            lblValveTaggingMessage.Text = value
        End Set
        Get
            Return lblValveTaggingMessage.Text
        End Get
    End Property

    ''' <summary>
    ''' Setting this to False hides No, so Yes is the only answer a button can give.
    ''' </summary>
    Public Property ShowCancel As Boolean
        Set(value As Boolean)
            btnNo.Visible = value
        End Set
        Get
            Return btnNo.Visible
        End Get
    End Property

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler is wired to btnNo and returns No, not Cancel, so callers must test for No.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

    Private Sub frmValveTaggingMessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
    End Sub
End Class
