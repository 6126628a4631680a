''' <summary>
''' Lets the user choose display units for water flow, Kvs and pressure. On load it shows translated
''' labels and checks the options that match the current global unit settings. OK turns the checked
''' options back into unit values, saves them, and then reloads the units into the global settings.
''' Cancel closes without saving. Both buttons set DialogResult so that the caller can tell how the
''' dialog ended.
''' </summary>
Public Class frmSelectUnits

    Private Sub frmSelectUnits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Translations
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        optLitersPerHour.Checked = DalvirixGlobals.Current.Units.FlowWater.DisplayUnit = FlowWaterUnits.Units.lh
        optLitersPerMinute.Checked = DalvirixGlobals.Current.Units.FlowWater.DisplayUnit = FlowWaterUnits.Units.lm
        optLitersPerSecond.Checked = DalvirixGlobals.Current.Units.FlowWater.DisplayUnit = FlowWaterUnits.Units.ls
        ' m3h is the fallback, so any stored flow unit other than the three litre units shows as
        ' m3h.
        optMetersCubed.Checked = Not optLitersPerSecond.Checked And Not optLitersPerHour.Checked And Not optLitersPerMinute.Checked

        optSameAsFlowUnits.Checked = DalvirixGlobals.Current.Units.KvsSameAsFlowUnits
        optKvsM3h.Checked = Not optSameAsFlowUnits.Checked

        optBar.Checked = DalvirixGlobals.Current.Units.Pressure.DisplayUnit = PressureUnits.Units.bar
        ' Any pressure unit other than bar shows as kPa.
        optKpa.Checked = Not optBar.Checked

        ' These texts are set after the translation load, so they replace whatever it gave these
        ' options; the Kvs m3h option reuses the flow m3h label.
        optMetersCubed.Text = DalvirixTextTranslations.GetText("lblFlowUnitsM3h", "")
        optLitersPerHour.Text = DalvirixTextTranslations.GetText("lblFlowUnitsLh", "")
        optLitersPerMinute.Text = DalvirixTextTranslations.GetText("lblFlowUnitsLm", "")
        optLitersPerSecond.Text = DalvirixTextTranslations.GetText("lblFlowUnitsLs", "")
        optSameAsFlowUnits.Text = DalvirixTextTranslations.GetText("lblSameAsFlowUnits", "")
        optKvsM3h.Text = DalvirixTextTranslations.GetText("lblFlowUnitsM3h", "")
        optBar.Text = DalvirixTextTranslations.GetText("lblPressureUnitsBar", "")
        optKpa.Text = DalvirixTextTranslations.GetText("lblPressureUnitsKpa", "")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'Flow
        Dim newFlowUnit As FlowWaterUnits.Units
        ' m3h stays only if none of the litre options is checked; each later check overwrites the
        ' earlier one.
        newFlowUnit = FlowWaterUnits.Units.m3h
        If optLitersPerHour.Checked Then
            newFlowUnit = FlowWaterUnits.Units.lh
        End If
        If optLitersPerMinute.Checked Then
            newFlowUnit = FlowWaterUnits.Units.lm
        End If
        If optLitersPerSecond.Checked Then
            newFlowUnit = FlowWaterUnits.Units.ls
        End If

        'Kvs
        If optSameAsFlowUnits.Checked Then
            DalvirixGlobals.Current.Units.KvsSameAsFlowUnits = True
        Else
            DalvirixGlobals.Current.Units.KvsSameAsFlowUnits = False
        End If

        'Pressure
        Dim newPressureUnit As PressureUnits.Units
        ' kPa is used whenever bar is not checked.
        newPressureUnit = PressureUnits.Units.kPa
        If optBar.Checked Then
            newPressureUnit = PressureUnits.Units.bar
        End If

        DalvirixGlobals.Current.Units.SaveFlowUnits(newFlowUnit)
        ' The Boolean is passed as the text "True" or "False".
        DalvirixGlobals.Current.Units.SaveKvsUnits(optSameAsFlowUnits.Checked.ToString)
        DalvirixGlobals.Current.Units.SavePressureUnits(newPressureUnit)
        ' Runs last, after all three saves.
        DalvirixGlobals.Current.Units.LoadUnitsForWin(DalvirixGlobals.Current)

        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
