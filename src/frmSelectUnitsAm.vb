''' <summary>
''' Dialog that shows the current AM unit type as two options and, on OK, saves the chosen type for
''' the current region; Initialize must run before it is shown so the options and translated text
''' are set.
''' </summary>
Public Class frmSelectUnitsAm

    Public Sub Initialize()

        ' Exactly one option is checked; any setting other than Imperial shows Metric.
        optImperial.Checked = DalvirixGlobals.Current.AmUnitType = DalvirixAmUnitType.Imperial
        optMetric.Checked = Not optImperial.Checked

        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        ' Set before closing so ShowDialog returns OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        ' Metric is saved only when its option is checked, otherwise Imperial, mirroring how
        ' Initialize maps the setting.
        Dim intUnitType As DalvirixAmUnitType
        If optMetric.Checked Then
            intUnitType = DalvirixAmUnitType.Metric
        Else
            intUnitType = DalvirixAmUnitType.Imperial
        End If
        DalvirixGlobals.Current.Units.SetAmUnitType(intUnitType, DalvirixGlobals.Current.Region)

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel closes without saving, so the stored unit type stays as it was.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
