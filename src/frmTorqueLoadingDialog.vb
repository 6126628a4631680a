''' <summary>
''' Dialog form whose Initialize applies translated text to its controls, then composes the
''' typical-value labels and fills three value labels from two translated strings.
''' </summary>
Public Class frmTorqueLoadingDialog

    Public Sub Initialize()
        ' Runs before the label assignments below, so those composed texts are set last.
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        Dim lblDamperBladeTypeTypical As String = DalvirixTextTranslations.GetText("lblDamperBladeTypeTypical", "")
        ' For example, a translation of "typical" makes this label read "7 (typical)".
        lbl7Typical.Text = "7 (" & lblDamperBladeTypeTypical & ")"
        lbl5Typical.Text = "5 (" & lblDamperBladeTypeTypical & ")"

        Dim lblDamperBladeTypeValue As String = DalvirixTextTranslations.GetText("lblDamperBladeTypeValue", "")
        lblEnterValue1.Text = lblDamperBladeTypeValue
        lblEnterValue2.Text = lblDamperBladeTypeValue
        lblEnterValue3.Text = lblDamperBladeTypeValue

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
