Imports System.Exception
Imports System.Math
Imports Aldenor.Calculation
Imports Aldenor.Communication
Imports Aldenor.Controls
Imports Aldenor.Data
Imports Aldenor.Localization.Localization

Partial Public Class uctWaterAssemblyPartSelectionV3
    Inherits DalvirixPartSelector

#Region "Clear"

    Private Sub btnClearForm_Click(sender As Object, e As EventArgs) Handles btnClearForm.Click
        ClearFormFilters()
    End Sub

    Private Sub btnClearValveSelection_Click(sender As Object, e As EventArgs) Handles btnClearValveSelection.Click
        ClearValveFilters()
        ' The actuator filters are reset after ClearValveFilters has reloaded the actuators, so
        ' FilterActuators then runs over the list that belongs to the cleared valve selection.
        ClearActuatorFilters()
    End Sub

    Private Sub btnClearActuatorSelection_Click(sender As Object, e As EventArgs) Handles btnClearActuatorSelection.Click
        ClearActuatorFilters()
    End Sub

    ''' <summary>
    ''' Unchecks the valve types (each uncheck runs chk_Checked), resets the application inputs and
    ''' then the valve and actuator filters.
    ''' </summary>
    Public Overrides Sub ClearFormFilters()
        ' IgnoreValveFilter is a counter rather than a flag, so nested holds stack, and
        ' cbxUnits_SelectedIndexChanged stays inert until every hold has been released back to
        ' zero.
        IgnoreValveFilter += 1
        CalculationsForm = Nothing
        For Each chk As CheckBox In GetBodyStyleCheckBoxes()
            chk.Checked = False
        Next
        ' The counts are zeroed only after the loop, so they end at zero whatever the per-checkbox
        ' handlers did to them while unchecking.
        CountOfSelectedValveTypes = 0
        PresureIndependentSelectedCount = 0
        DalvirixGlobals.Current.NumberOfSelectedValves = 0
        ' Medium falls back to its first entry when the list has one, while the other combos go to
        ' -1, which means no selection at all.
        If cbxMedium.Items.Count > 0 Then cbxMedium.SelectedIndex = 0
        cbxApplication.SelectedIndex = -1
        cbxLeakageRate.SelectedIndex = -1
        cbxOperatingMode.SelectedIndex = -1
        ' Both sequences are cleared: the S2 boxes hold the second flow, pressure and Cv values
        ' that GetApplicationParameters reads as FlowS2, DifferentialPressureS2 and CvKvsS2.
        For Each txt As TextBox In New TextBox() {txtFlow, txtDiffPressure, txtCv, txtOutletPressure, txtFlowS2, txtDiffPressureS2, txtCvS2}
            txt.Text = String.Empty
        Next
        ' The hold is released before ClearValveFilters, which takes its own hold and ends with a
        ' single FilterValves call rather than one refilter per reset control.
        IgnoreValveFilter -= 1
        ClearValveFilters()
        ClearActuatorFilters()
    End Sub

    Public Sub ClearValveFilters()
        IgnoreValveFilter += 1
        For Each kvp As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            kvp.Value.SelectedIndex = -1
        Next
        For Each cbx As ComboBox In New ComboBox() {cbxBodySize, cbxMaxTemp, cbxBodyRating, cbxBodyRatingPn, cbxPattern}
            cbx.SelectedIndex = -1
        Next
        IgnoreValveFilter -= 1
        ' Order matters here: the valve grid is refiltered with every combo empty, its selection
        ' is cleared, and only then are the actuators reloaded for the now unselected valve.
        FilterValves()
        dgvValves.ClearSelection()
        LoadActuators()
    End Sub

    Public Sub ClearActuatorFilters()
        ' Actuator filtering has its own counter, so holding it does not block valve filtering,
        ' and the reverse is also true.
        IgnoreActuatorFilter += 1
        For Each kvp As KeyValuePair(Of String, ComboBox) In ActuatorComboBoxes
            kvp.Value.SelectedIndex = -1
        Next
        For Each cbx As ComboBox In New ComboBox() {cbxCloseOff, cbxAuxSwitch, cbxSafetyFunction, cbxActuatorSignalRange, cbxPowerSource}
            cbx.SelectedIndex = -1
        Next
        IgnoreActuatorFilter -= 1
        FilterActuators()
    End Sub

#End Region

#Region "Units"

    ''' <summary>
    ''' Takes a units choice the user made. Settings made by the code (load, steam filtering,
    ''' UnitsChanged) either match the units in use or happen while filtering is held off.
    ''' </summary>
    Private Sub cbxUnits_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxFlowUnits.SelectedIndexChanged, cbxPressureUnits.SelectedIndexChanged
        If IgnoreValveFilter <> 0 OrElse IgnoreValveGroup <> 0 Then Return
        ' If both combos already show the units held in DalvirixGlobals, nothing has changed.
        ' Setting the current units back into them therefore never triggers
        ' AcceptUserSelectedUnits.
        If CStr(cbxFlowUnits.SelectedItem) = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water) AndAlso CStr(cbxPressureUnits.SelectedItem) = DalvirixGlobals.Current.PressureUnitsText Then Return
        AcceptUserSelectedUnits()
    End Sub

#End Region

#Region "Schedule"

    Private Sub btnAddToSchedule_Click(sender As Object, e As EventArgs) Handles btnAddToSchedule.Click
        AddToSchedule(SelectedValveRow, SelectedActuatorRow, ScheduleTableName)
    End Sub

    ''' <summary>A header sort moves the grid's selection, so the add button follows it.</summary>
    Private Sub dgvActuators_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvActuators.ColumnHeaderMouseClick
        ' The Nothing arguments mean the selection handler must work from the grid state alone and
        ' not from its sender or event data.
        dgvActuators_SelectionChanged(Nothing, Nothing)
    End Sub

    Private Sub dgvActuators_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvActuators.CellDoubleClick
        ' RowIndex -1 is the column header row, so double-clicking a header sorts the grid without
        ' adding anything.
        If e.RowIndex < 0 Then Return
        btnAddToSchedule_Click(Nothing, Nothing)
    End Sub

    Private Sub btnUpdateSchedule_Click(sender As Object, e As EventArgs) Handles btnUpdateSchedule.Click
        If SelectedValveRow Is Nothing OrElse SelectedActuatorRow Is Nothing Then Return
        ' The update uses the same priced actuator row and sizing inputs as an add, but it always
        ' targets the current schedule row.
        ScheduleManager.UpdateCurrentValveAssemblyScheduleRow(SelectedValveRow, PricedActuatorRow(SelectedValveRow, SelectedActuatorRow, ScheduleTableName), GetApplicationParameters())
    End Sub

    Private Sub btnAddAssemblyManually_Click(sender As Object, e As EventArgs) Handles btnAddAssemblyManually.Click
        ' The Using block disposes the dialog on every path, including the early Return when the
        ' dialog is not confirmed.
        Using frmManualSelect As New frmManuallySelectValveActuator
        frmManualSelect.Initialize(Valves)
        If frmManualSelect.ShowDialog() <> DialogResult.OK Then Return
        Dim actuator As DataRow = DirectCast(frmManualSelect.cbxActuators.SelectedItem, DataRowView).Row
        ' The medium text is compared with the translated labels for the current language. When
        ' none matches, the dialog closes without adding anything.
        Select Case frmManualSelect.cbxMedium.Text
            Case DalvirixTextTranslations.GetText("tpWater", "") : AddToSchedule(frmManualSelect.SelectedValveRow, actuator, ScheduleTableName.Water)
            Case DalvirixTextTranslations.GetText("tpSteam", "") : AddToSchedule(frmManualSelect.SelectedValveRow, actuator, ScheduleTableName.Steam)
            Case DalvirixTextTranslations.GetText("tpPressureIndependent", "") : AddToSchedule(frmManualSelect.SelectedValveRow, actuator, ScheduleTableName.PressureIndependent)
        End Select
        End Using
    End Sub

    ''' <summary>
    ''' A characterised valve without disc and an actuator with a 0-10 V signal range first show
    ''' the no-disc warning (Cancel stops the add).
    ''' </summary>
    Private Sub AddToSchedule(valveRow As DataRow, actuatorRow As DataRow, intScheduleTableName As ScheduleTableName)
        If valveRow Is Nothing OrElse actuatorRow Is Nothing Then Return
        If SwDataRow.GetIntegerValue(valveRow, "ValveBodyStyle", 0, 0) = 2 AndAlso SwDataRow.GetBooleanValue(valveRow, "ValveNoDisc") AndAlso Not DalvirixIgnoredSettings.IgnoreNoDiscWarning Then
            Dim strSignalRanges As String = SwDataRow.GetStringValue(actuatorRow, "ActuatorSignalRange", "", "")
            ' Signal ranges are stored as pipe-delimited codes, and each code is matched with both
            ' delimiters. For example, "|3|12|" matches code 3 but not code 2, even though "12"
            ' contains the digit 2.
            If {2, 3, 4, 5, 7, 9}.Any(Function(i) strSignalRanges.Contains("|" & i.ToString & "|")) Then
                Dim frm As New frmNoDiscWarning()
                Dim answer As DialogResult = frm.ShowDialog()
                ' The checkbox is saved whatever the answer, so ticking it and pressing Cancel
                ' still suppresses the warning on later adds.
                DalvirixIgnoredSettings.IgnoreNoDiscWarning = frm.chkConfirmAsk.Checked
                frm.Dispose()
                If answer = DialogResult.Cancel Then Return
            End If
        End If
        ' The update button is disabled once a new row is added, so it cannot overwrite a row
        ' other than the one just added.
        btnUpdateSchedule.Enabled = False
        ScheduleManager.AddValveAssemblyToSchedule(valveRow, PricedActuatorRow(valveRow, actuatorRow, intScheduleTableName), GetApplicationParameters(), intScheduleTableName)
    End Sub

    ''' <summary>
    ''' The schedule line is priced from the actuator row's ListPrice, which the actuator grid's
    ''' query does not carry. A copy of the grid row gets the assembly's price as FindActuator reads it.
    ''' </summary>
    Private Function PricedActuatorRow(valveRow As DataRow, actuatorRow As DataRow, intScheduleTableName As ScheduleTableName) As DataRow
        ' A row that already carries ListPrice, such as one from the manual selection dialog's
        ' query, is passed through unchanged.
        If actuatorRow.Table.Columns.Contains("ListPrice") Then Return actuatorRow
        ' Clone copies only the schema, and ImportRow copies the values into the new table. The
        ' grid's own row and table are therefore left unaltered.
        Dim dt As DataTable = actuatorRow.Table.Clone()
        dt.Columns.Add("ListPrice", GetType(Double))
        dt.ImportRow(actuatorRow)
        Dim drPriced As DataRow = ActuatorTable.FindActuator(SwDataRow.GetStringValue(valveRow, "MfgPartNumber", "", ""), SwDataRow.GetStringValue(actuatorRow, "ActuatorMfgPartNumber", "", ""), DalvirixGlobals.Current.Region, intScheduleTableName)
        ' The 0 arguments are the fallback values handed to GetDoubleValue when the looked-up
        ' price cannot be read.
        dt.Rows(0)("ListPrice") = SwDataRow.GetDoubleValue(drPriced, "ListPrice", 0, 0)
        Return dt.Rows(0)
    End Function

    ''' <summary>
    ''' The sizing inputs stored with a schedule row, in internal units. For steam the pressure box
    ''' holds the inlet pressure; pressure independent rows also get the valve's Dpv range.
    ''' </summary>
    Public Function GetApplicationParameters() As ValveApplicationParameters
        ' The zero arguments fill the steam, actual and Dpv fields, which are then set below
        ' according to the application mode.
        Dim application As New ValveApplicationParameters(Flow, FlowS2, 0, 0, DifferentialPressure, DifferentialPressureS2, CvKvs, CvKvsS2, 0, 0, 0)
        Select Case ApplicationMode
            Case ValveApplicationMode.Water
                ' Pressure drop in kPa at the valve's Kvs: 100 * (flow / Kvs)^2.
                Dim dblKvs As Double = SwDataRow.GetDoubleValue(SelectedValveRow, "ValveCvRating", 0, 0)
                If dblKvs > 0 Then application.ActualDifferentialPressure = Math.Round(100 * (Flow / dblKvs) ^ 2, 2)
                ' The same formula is applied with the valve's second rating and stored
                ' separately, so both values travel with the schedule row.
                Dim dblKvs60 As Double = SwDataRow.GetDoubleValue(SelectedValveRow, "ValveCvRating60", 0, 0)
                If dblKvs60 > 0 Then application.ActualDifferentialPressure60 = Math.Round(100 * (Flow / dblKvs60) ^ 2, 2)
            Case ValveApplicationMode.Steam
                ' In steam mode the differential pressure box holds the inlet pressure, so the
                ' real drop is inlet minus outlet. For example, 500 and 300 give 200.
                application.InletPressure = DifferentialPressure
                application.OutletPressure = OutletPressure
                application.DifferentialPressure = DifferentialPressure - OutletPressure
            Case ValveApplicationMode.PressureIndependent
                ' With no selected valve part number, the Dpv fields keep the zeros passed to the
                ' constructor.
                If SelectedValveMfgPartNumber <> String.Empty Then
                    Dim dpvRange As ValveEffectiveDpvRange = CalcPressureIndependentDpvRanges(SelectedValveMfgPartNumber)
                    application.MinDpv = dpvRange.MinDpvSequence1
                    application.MaxDpv = dpvRange.MaxDpvSequence1
                    application.MinDpv2 = dpvRange.MinDpvSequence2
                End If
        End Select
        Return application
    End Function

#End Region

End Class
