''' <summary>
''' A dialog in which the user first picks one of two sensor mediums and then a sensor part number
''' filtered to that medium. Initialize must run before the form is shown, because it stores the
''' sensor table and fills the medium list. Each selection change refreshes which controls are
''' enabled, and OK returns DialogResult.OK only when a sensor is chosen.
''' </summary>
Public Class frmManuallySelectSensor

    Private Sensors As SensorTable

    Public Sub Initialize(ByVal sensors As SensorTable)
        Me.Icon = DalvirixGlobals.GetIcon(Me)

        ' Load Text Translations
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        cbxSensorMedium.Items.Clear()
        cbxSensorMedium.Items.Add(DalvirixTextTranslations.GetText("lblDiscountAir", ""))
        cbxSensorMedium.Items.Add(DalvirixTextTranslations.GetText("lblDiscountWater", ""))

        Me.Sensors = sensors

        EnableDisableControls()
    End Sub

    Private Sub EnableDisableControls()
        ' The sensor list stays unusable until a medium is picked, and OK needs both selections.
        Me.cbxSensors.Enabled = Me.cbxSensorMedium.SelectedIndex >= 0
        Me.btnOk.Enabled = Me.cbxSensorMedium.SelectedIndex >= 0 AndAlso Me.cbxSensors.SelectedIndex >= 0
    End Sub

    Private Sub cbxSensorMedium_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxSensorMedium.SelectedIndexChanged
        EnableDisableControls()

        ' A separate view over the same table, so this sort and filter leave SensorDataView
        ' untouched.
        Dim dv As New DataView(Me.Sensors.SensorDataView.Table)
        dv.Sort = "MfgPartNumber"
        ' Medium index 0 becomes flag 1 and index 1 becomes flag 2, so the second entry keeps rows
        ' whose flags contain "|2|".
        dv.RowFilter = String.Format("SensorMediumFlags LIKE '%|{0}|%'", Me.cbxSensorMedium.SelectedIndex + 1)

        Me.cbxSensors.DisplayMember = "MfgPartNumber"
        Me.cbxSensors.ValueMember = "MfgPartNumber"
        Me.cbxSensors.DataSource = dv
        ' Clearing the selection after rebinding disables OK until a sensor from the new list is
        ' chosen.
        Me.cbxSensors.SelectedIndex = -1

        EnableDisableControls()
    End Sub

    Private Sub cbxSensors_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxSensors.SelectedIndexChanged
        EnableDisableControls()
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click

        If Me.cbxSensors.SelectedIndex < 0 Then

            Dim strErr As String = DalvirixTextTranslations.GetText("errSelectSensor", "")
            ' Use the built-in English text when the translation lookup returns an empty string.
            If (strErr = String.Empty) Then
                strErr = "Please select a sensor."
            End If
            DalvirixMessageBox.ShowError(strErr)

            Exit Sub

        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
