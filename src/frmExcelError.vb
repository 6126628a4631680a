''' <summary>
''' Shows a message that a comma-separated file will be written instead, with the error text in a
''' details label the user can show or hide. Initialize must run first because it loads the
''' translated texts and collapses the details.
''' </summary>
Public Class frmExcelError

    Public Sub Initialize(ByVal strError As String)
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        Dim strMessage As String = DalvirixTextTranslations.GetText("errNoExcelInstalled", "")
        ' An empty translation falls back to the built-in English message.
        If strMessage = String.Empty Then
            strMessage = "Excel 2002 or later is not installed on this machine.  A comma-separated text file will be created instead."
        End If
        Me.lblNoExcelMessage.Text = strMessage
        Me.lblErrorDetails.Text = strError

        SetDetailsVisibility(False)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetails.Click
        Me.SetDetailsVisibility(Not Me.lblErrorDetails.Visible)
    End Sub

    ''' <summary>
    ''' Each call resizes the form by the label height plus 10: it grows when the details are shown
    ''' and shrinks when they are hidden. Calls must therefore alternate with the label's real
    ''' state, or the form height drifts. The click handler keeps this rule by passing the inverse
    ''' of Visible.
    ''' </summary>
    Public Sub SetDetailsVisibility(ByVal boolVisible As Boolean)
        Me.lblErrorDetails.Visible = boolVisible

        ' change the button text
        Dim strButtonText As String = DalvirixTextTranslations.GetText("btnDetails", "")
        If strButtonText = String.Empty Then
            strButtonText = "Details "
        End If
        If boolVisible = True Then
            strButtonText &= "<<"
            Me.Height += Me.lblErrorDetails.Height + 10
        Else
            strButtonText &= ">>"
            Me.Height -= (Me.lblErrorDetails.Height + 10)
        End If
        Me.btnDetails.Text = strButtonText

    End Sub

End Class
