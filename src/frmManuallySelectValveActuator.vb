' Dialog for choosing a valve, an actuator and a medium by hand. Initialize fills the valve list
' with distinct part numbers. Picking a valve loads the actuators for that part number, stores the
' full valve row in SelectedValveRow and lists the media that row supports. Every selection change
' reruns EnableDisableControls, so OK is enabled only once all three lists have a selection.
Imports Aldenor.Data

Public Class frmManuallySelectValveActuator

    ''' <summary>
    ''' Set each time a valve is picked, and read by the caller after OK.
    ''' </summary>
    Public SelectedValveRow As DataRow
    ''' <summary>
    ''' Unfiltered view of the whole valve table, used to find the complete row, because the valve
    ''' list holds only the MfgPartNumber column.
    ''' </summary>
    Private ValveTable As DataView

    Public Sub Initialize(ByVal valves As ValveTable)
        Icon = DalvirixGlobals.GetIcon(Me)
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        'Valve Table
        Me.ValveTable = New DataView(valves.ValveDataView.Table)

        Dim dvValveSearch As DataView

        ' For Germany, rows with ValveBodyStyle 17 are dropped before duplicates are removed.
        ' ToTable(True, "MfgPartNumber") keeps one row for each distinct part number.
        If (DalvirixGlobals.Current.Country = DalvirixCountry.Germany) Then
            Dim DataView As DataView = New DataView(valves.ValveDataView.Table.DefaultView.ToTable())
            DataView.RowFilter = "ValveBodyStyle <> 17"

            dvValveSearch = New DataView(DataView.ToTable(True, "MfgPartNumber"))
        Else
            dvValveSearch = New DataView(valves.ValveDataView.Table.DefaultView.ToTable(True, "MfgPartNumber"))
        End If

        dvValveSearch.Sort = "MfgPartNumber"

        cbxValves.DisplayMember = "MfgPartNumber"
        cbxValves.ValueMember = "MfgPartNumber"
        cbxValves.DataSource = dvValveSearch
        ' Clears the first item that binding selects, so actuator, medium and OK start disabled.
        cbxValves.SelectedIndex = -1

        EnableDisableControls()
    End Sub

    Private Sub EnableDisableControls()

        cbxActuators.Enabled = (cbxValves.SelectedIndex >= 0)

        cbxMedium.Enabled = (cbxValves.SelectedIndex >= 0)
        If Not (cbxMedium.Enabled) Then
            ' Clears leftover medium text while no valve is selected.
            cbxMedium.Text = String.Empty
        End If

        ' Not (index < 0) is the same as index >= 0, so OK needs a valve, an actuator and a
        ' medium.
        btnOk.Enabled = ((cbxValves.SelectedIndex >= 0) AndAlso
                         (cbxActuators.SelectedIndex >= 0) AndAlso
                         Not (cbxMedium.SelectedIndex < 0))
    End Sub

    Private Sub cbxValve_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbxValves.SelectedIndexChanged
        ' Cleared first so the list never keeps entries from the previous valve.
        cbxMedium.Items.Clear()

        EnableDisableControls()

        If (cbxActuators.Enabled) Then
            ' Load Actuator
            Dim valveRow As DataRow = CType(cbxValves.SelectedItem, DataRowView).Row
            Dim bLAonly As Boolean = SwDataRow.GetBooleanValue(valveRow,
                                                               "LAOnly",
                                                               False,
                                                               False)

            Dim dv As DataView = ActuatorTable.LoadActuatorTable(cbxValves.SelectedValue.ToString, bLAonly, Nothing, False)

            cbxActuators.DisplayMember = "MfgPartNumber"
            cbxActuators.ValueMember = "MfgPartNumber"

            cbxActuators.DataSource = dv
            ' Starts with no actuator selected, so OK stays off until the user picks one.
            cbxActuators.SelectedIndex = -1

            Dim MfgPartNumber As String = SwDataRow.GetStringValue(valveRow,
                                                                   "MfgPartNumber",
                                                                   String.Empty,
                                                                    "")
            ' Apostrophes are doubled so that part numbers containing them still give a valid
            ' filter expression.
            Dim filter As String = "MfgPartNumber = '" & MfgPartNumber.Replace("'", "''") & "'"
            Dim rows() As DataRow = ValveTable.Table.Select(filter)
            ' When several rows share the part number, the first one in table order is used.
            SelectedValveRow = rows(0)

            Dim nPresureIndependent As Integer = SwDataRow.GetIntegerValue(SelectedValveRow,
                                                         "ValvePressureIndependent", 0, 0)

            ' A value of 2 offers only the pressure-independent medium. Any other value lists
            ' water and/or steam according to the row's flags, so the list can be empty, and then
            ' OK stays disabled.
            If nPresureIndependent = 2 Then
                cbxMedium.Items.Add(DalvirixTextTranslations.GetText("tpPressureIndependent", ""))
            Else
                If SwDataRow.GetBooleanValue(SelectedValveRow, "ValveMediumLiquid", False, False) Then
                    cbxMedium.Items.Add(DalvirixTextTranslations.GetText("tpWater", ""))
                End If

                If SwDataRow.GetBooleanValue(SelectedValveRow, "ValveMediumSteam", False, False) Then
                    cbxMedium.Items.Add(DalvirixTextTranslations.GetText("tpSteam", ""))
                End If
            End If

            If cbxMedium.Items.Count > 0 Then
                ' Choosing the first medium fires cbxMedium.SelectedIndexChanged, which reruns
                ' EnableDisableControls.
                cbxMedium.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both lists, because any change to either one can change whether OK is
    ''' enabled.
    ''' </summary>
    Private Sub cbxActuators_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles _
            cbxActuators.SelectedIndexChanged,
            cbxMedium.SelectedIndexChanged

        EnableDisableControls()
    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        ' Only valve and actuator are checked here. The medium is enforced only through the
        ' button's enabled state.
        If ((cbxValves.SelectedIndex >= 0) AndAlso
            (cbxActuators.SelectedIndex >= 0)) Then

            DialogResult = DialogResult.OK
            Close()
        Else
            Dim errMessageText As String = DalvirixTextTranslations.GetText("errSelectValveAndActuator", "")

            ' Falls back to English text when no translation exists.
            If (errMessageText = String.Empty) Then
                errMessageText = "Both a valve and actuator need to be selected."
            End If
            DalvirixMessageBox.ShowError(errMessageText)
        End If
    End Sub

    Private Sub Cancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
