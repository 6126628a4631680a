' Drives a valve-and-actuator selection screen. Valve drop-downs are narrowed to the codes found
' in the current valve application view; actuators are then loaded for the chosen valve and their
' drop-downs are narrowed the same way. The chosen pair is added to or updated in a schedule
' through ScheduleManager, using parameters built by GetApplicationParameters. EditScheduleRow
' runs the reverse path: it writes a schedule row's inputs and codes back into the controls, then
' filters and reselects its valve and actuator. IgnoreValveFilter, IgnoreActuatorFilter and
' IgnoreValveGroup are shared counters raised around batches of control changes and lowered before
' a single explicit FilterValves or FilterActuators call, while AutoSelectedComboBoxes records
' drop-downs whose value the code picked rather than the user.
Imports System.Drawing.Drawing2D
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Types

Partial Public Class uctWaterAssemblyPartSelectionV2
    Inherits DalvirixPartSelector

#Region " Valve Selection "
    ''' <summary>
    ''' Rebuilds every valve drop-down from the valve application view. In the AM region the pattern
    ''' drop-down reads the ValvePatternFlags column but still uses the ValvePattern lookup table,
    ''' and the rating drop-down uses ValveBodyRating; other regions use ValvePattern and
    ''' ValveBodyRatingEu.
    ''' </summary>
    Private Sub ValvesApplicationDataView_Changed(sender As Object, e As EventArgs)
        For Each kvp As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            FilterValveActuatorDropDowns(kvp.Value, kvp.Key, True)
        Next
        ' Body size and max temperature pass a property as the lookup table name, so their column
        ' name and enumeration name can differ.
        FilterValveActuatorDropDowns(cbxBodySize, "ValveBodySize", True, ValveBodySizeProperty)
        FilterValveActuatorDropDowns(cbxMaxTemp, "ValveMaxTemp", True, ValveMaxTempProperty)
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            FilterValveActuatorDropDowns(cbxBodyRating, "ValveBodyRating", True, "ValveBodyRating")
            FilterValveActuatorDropDowns(cbxPattern, "ValvePatternFlags", True, "ValvePattern")
        Else
            FilterValveActuatorDropDowns(cbxPattern, "ValvePattern", True, "ValvePattern")
            FilterValveActuatorDropDowns(cbxBodyRating, "ValveBodyRatingEu", True, "ValveBodyRatingEu")
        End If
    End Sub

    ''' <summary>
    ''' Takes the distinct values of one column, lets FilterDropDowns act on them, then gathers
    ''' every integer code present and reloads the combo from the named lookup table cut down to
    ''' those codes. A previous manual choice is restored when its code survives, and a lone
    ''' remaining option is selected automatically.
    ''' </summary>
    Private Sub FilterValveActuatorDropDowns(ByVal cbx As ComboBox, ByVal strColumName As String, ByVal boolValves As Boolean, Optional ByVal strEnumerationName As String = "")
        ' An empty enumeration name means the lookup table has the same name as the column.
        If strEnumerationName = String.Empty Then strEnumerationName = strColumName

        Dim dataview As DataTable
        If boolValves Then
            ' ToTable with distinct set to True returns a table of just this column with duplicate
            ' values removed.
            dataview = Valves.ValveApplicationDataView.ToTable(True, strColumName)
        Else
            ' A fresh DataView over the actuator table carries no row filter, so here the distinct
            ' values come from every current row of the table, not from ActuatorsDataView's
            ' filtered rows.
            dataview = New DataView(ActuatorsDataView.Table).ToTable(True, strColumName)
        End If
        FilterDropDowns(cbx, strColumName, dataview, strEnumerationName, AutoSelectedComboBoxes)


        ' The selection is captured before the combo is reloaded, because reloading replaces its
        ' items.
        Dim selectedLookupValue As LookUpValue = Nothing

        If strEnumerationName = String.Empty Then strEnumerationName = strColumName
        ' Index 0 is not treated as a user choice, and a value the code auto-selected earlier is
        ' not kept, so both can be re-decided after the reload.
        If cbx.SelectedIndex > 0 AndAlso AutoSelectedComboBoxes.Contains(cbx.Name) = False Then selectedLookupValue = CType(cbx.SelectedItem, LookUpValue)

        ' Distinct codes present in the rows; the lookup table is reduced to exactly these values.
        Dim liFlags As New List(Of Integer)

        For Each rowvalve As DataRow In dataview.Rows
            ' String columns hold pipe-delimited code lists. For example "|2||5|" becomes "|2;5|"
            ' after the first replace and "2;5" after the second, then splits into 2 and 5.
            If dataview.Columns(strColumName).DataType.Equals(GetType(System.String)) Then
                Dim astrFlags() As String
                Dim strFlags As String
                strFlags = Aldenor.Data.SwDataRow.GetStringValue(rowvalve, strColumName, String.Empty, String.Empty)
                strFlags = strFlags.Replace("||", ";").Replace("|", "")
                astrFlags = strFlags.Split(";"c)
                For Each strFlag As String In astrFlags
                    ' A result of -1, the default passed to the parse, is skipped, so -1 can never
                    ' end up in the code list.
                    Dim intFlag As Integer = SwInteger.Parse(strFlag, -1, "")
                    If intFlag = -1 Then Continue For
                    If liFlags.Contains(intFlag) = False Then liFlags.Add(intFlag)
                Next
            ElseIf dataview.Columns(strColumName).DataType.Equals(GetType(System.Boolean)) Then
                'some flags are defined as a boolean (e.g. ValveUseForSteam, ValveNoDisc)
                Dim bFlag As Integer = If(Aldenor.Data.SwDataRow.GetBooleanValue(rowvalve, strColumName), 1, 0)
                ' Boolean columns contribute 0 or 1, matching lookup values 0 and 1.
                If liFlags.Contains(bFlag) = False Then liFlags.Add(bFlag)
            Else
                ' The sign is dropped, so stored values -3 and 3 both add code 3; a missing value
                ' yields the default 0.
                Dim intFlag As Integer = Math.Abs(Aldenor.Data.SwDataRow.GetIntegerValue(rowvalve, strColumName, 0, 0))
                If liFlags.Contains(intFlag) = False Then liFlags.Add(intFlag)
            End If
        Next
        Dim lookuptable As LookUpTable = LookUpTableDictionary.FindLookUpTable(strEnumerationName)
        ' Without a lookup table the combo keeps whatever FilterDropDowns left, and the restore
        ' and auto-select steps are skipped.
        If lookuptable Is Nothing Then Return
        Dim lookuptableSmallOnly As LookUpTable = lookuptable.FilterByValues(liFlags)

        ' A failed reload is swallowed, and the selection logic below still runs against whatever
        ' items the combo then holds.
        Try
            LoadDropDownFromLookUpTable(cbx, lookuptableSmallOnly)
        Catch ex As Exception
            Dim s As String = String.Empty
        End Try

        'Select the selected item if it is part of the list... otherwise ignore it.
        'Also automatically select the single option if there is only one option.
        If (Not selectedLookupValue Is Nothing) AndAlso
            liFlags.Contains(selectedLookupValue.Value) Then
            ' The earlier choice comes back only if its code is still among the remaining values.
            cbx.SelectedValue = selectedLookupValue.Value
        ElseIf cbx.Items.Count = 2 And liFlags.Count = 1 Then
            cbx.SelectedIndex = 1
            If AutoSelectedComboBoxes.Contains(cbx.Name) = False Then AutoSelectedComboBoxes.Add(cbx.Name)
        End If

    End Sub

    ''' <summary>
    ''' Shows the selected valve's datasheet PDF; an empty path from the lookup shows nothing.
    ''' </summary>
    Private Sub btnViewValvePdf_Click(sender As Object, e As EventArgs)
        Dim strFile As String = Valves.GetDataSheetForValve(SelectedValveMfgPartNumber)

        If strFile <> String.Empty Then
            DalvirixGlobals.Current.ShowPdfFile(strFile)
        End If
    End Sub
#End Region

#Region " Editing of schedule Rows "
    ''' <summary>
    ''' Only disables updating; the form keeps its current contents.
    ''' </summary>
    Public Overrides Sub CancelEditScheduleRow()
        btnUpdateSchedule.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads a schedule row back into the form. Inputs are converted to display units, the body
    ''' style box is ticked, and the valve drop-downs are set from the valve row; the valves are
    ''' then filtered once and the valve selected. For rows that are not LA valve parts, the
    ''' actuator drop-downs are set the same way and the actuator selected, and only then is
    ''' updating enabled.
    ''' </summary>
    Public Overrides Sub EditScheduleRow(sRow As ScheduleRow)

        ' Raised before the form is cleared and lowered just before the single FilterValves call
        ' below. IgnoreCvInputChanges is held True while Flow, pressure and CvKvs are written.
        IgnoreValveGroup += 1
        IgnoreValveFilter += 1
        IgnoreCvInputChanges = True
        ClearFormFilters()

        Select Case sRow.Application
            Case ValveApplicationMode.Water
                ApplicationMode = ValveApplicationMode.Water
                ' Only water flow is rounded to two decimals; for example a converted 12.3456
                ' becomes 12.35.
                Flow = Math.Round(DalvirixGlobals.Current.Units.ConvertFlowForDisplay(Aldenor.Data.SwDataRow.GetDoubleValue(sRow.Row, "Flow", 0.0, 0.0), ValveApplicationMode.Water), 2)
                DifferentialPressure = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(Aldenor.Data.SwDataRow.GetDoubleValue(sRow.Row, "DifferentialPressure", 0.0, 0.0))
                CvKvs = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(Aldenor.Data.SwDataRow.GetDoubleValue(sRow.Row, "RequiredCvKvs", 0.0, 0.0))
            Case ValveApplicationMode.Steam
                ApplicationMode = ValveApplicationMode.Steam
                Flow = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(Aldenor.Data.SwDataRow.GetDoubleValue(sRow.Row, "Flow", 0.0, 0.0), ValveApplicationMode.Steam)
                ' In steam mode the DifferentialPressure property carries the inlet pressure;
                ' GetApplicationParameters reads it back as the inlet pressure in that mode.
                DifferentialPressure = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(Aldenor.Data.SwDataRow.GetDoubleValue(sRow.Row, "InletPressure", 0.0, 0.0))
                CvKvs = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(Aldenor.Data.SwDataRow.GetDoubleValue(sRow.Row, "RequiredCvKvs", 0.0, 0.0))
            Case ValveApplicationMode.PressureIndependent
                ApplicationMode = ValveApplicationMode.PressureIndependent
                ' Pressure-independent rows set only the flow; differential pressure and CvKvs
                ' keep the values left by ClearFormFilters.
                Flow = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(Aldenor.Data.SwDataRow.GetDoubleValue(sRow.Row, "RequiredFlow", 0.0, 0.0), ValveApplicationMode.PressureIndependent)
        End Select

        'Select the body style radio button
        Dim strBodyStyle As String = Aldenor.Data.SwDataRow.GetStringValue(sRow.ValveRow, "ValveBodyStyle", "", "")
        ' Boxes are matched by the name prefix plus the stored style. For style "2", several boxes
        ' share the name, and the Tag's preselection pattern decides: pattern value 8 ticks the
        ' one tagged SixWay, and any other value ticks the first one not tagged SixWay. Exit For
        ' keeps it to one box; if no name matches, none is ticked.
        For Each cbx As CheckBox In GetBodyStyleCheckBoxes()
            If cbx.Name = "optBodyStyle" & strBodyStyle Then
                If (strBodyStyle = "2") Then  '6 Way valve
                    Dim patternValue As Integer = Aldenor.Data.SwDataRow.GetIntegerValue(sRow.ValveRow, "ValvePattern", 0, 0)
                    Dim preSelectionItem As ValvePreselectionItem = CType(cbx.Tag, ValvePreselectionItem)
                    If preSelectionItem.Pattern = ValvePattern.SixWay Then
                        If patternValue = 8 Then
                            'checkbox for 6-way with NO Disc
                            cbx.Checked = True
                            Exit For
                        End If
                    ElseIf patternValue <> 8 Then
                        'checkboxes for all other 6-way variants
                        cbx.Checked = True
                        Exit For
                    End If
                Else
                    cbx.Checked = True
                    Exit For
                End If
            End If
        Next
        ' Pipe size goes in as its stored integer value, with 0 when missing.
        PipeSizeValue = Aldenor.Data.SwDataRow.GetIntegerValue(sRow.Row, "PipeSizeValue", 0, 0)

        For Each kvp As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            ' Each drop-down is set from the valve row's own value for that column.
            FilterDropDownOnRow(sRow.ValveRow, kvp.Key, kvp.Value)
        Next
        FilterDropDownOnRow(sRow.ValveRow, "ValveBodySize", cbxBodySize)
        ' The column here is ValvePattern in every region, while the refilter above reads
        ' ValvePatternFlags in AM.
        FilterDropDownOnRow(sRow.ValveRow, "ValvePattern", cbxPattern)
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            FilterDropDownOnRow(sRow.ValveRow, "ValveBodyRating", cbxBodyRating)
        Else
            FilterDropDownOnRow(sRow.ValveRow, "ValveBodyRatingEu", cbxBodyRating)
        End If

        'Filter the valves based on the drop-downs
        IgnoreValveFilter -= 1
        IgnoreValveGroup -= 1
        IgnoreCvInputChanges = False
        ' Runs once, now that all valve drop-downs hold the row's values; SelectValve then needs
        ' the filtered list to contain the row's valve.
        FilterValves()

        'Select the valve based on the dropdown
        SelectValve(sRow.ValveRow)

        ' LA valve part rows have no actuator to restore, so the method ends before updating is
        ' enabled.
        If sRow.IsLaValvePart Then
            Return
        End If

        'Apply the actuator filters
        IgnoreActuatorFilter += 1
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            ' Combos named after their columns pass their Name as the column key; aux switch and
            ' NEMA rating apply only in AM.
            FilterDropDownOnRow(sRow.ActuatorRow, cbxAuxSwitch.Name, cbxAuxSwitch)
            FilterDropDownOnRow(sRow.ActuatorRow, cbxNemaRating.Name, cbxNemaRating)
        End If
        FilterDropDownOnRow(sRow.ActuatorRow, "ActuatorPowerSourceFlags", cbxPowerSource)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxActuatorSignalRange.Name, cbxActuatorSignalRange)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxSafetyFunction.Name, cbxSafetyFunction)
        FilterDropDownOnRow(sRow.ActuatorRow, "ActuatorValveCloseOff", cbxCloseOff)

        Dim valveRow As DataRow = Valves.GetValveRow(sRow.ValveMfgPartNumber)
        ' Valve body styles 16 and 17 are the only ones with a fail position, the same test
        ' LoadActuators uses to show that drop-down.
        Dim bFailPosition As Boolean = (Aldenor.Data.SwDataRow.GetIntegerValue(valveRow, "ValveBodyStyle", 0, 0) = 16) Or
      (Aldenor.Data.SwDataRow.GetIntegerValue(valveRow, "ValveBodyStyle", 0, 0) = 17)

        If bFailPosition Then
            FilterDropDownOnRow(sRow.ActuatorRow, "ActuatorFailPosition", cbxFailPosition)
        End If

        IgnoreActuatorFilter -= 1

        FilterActuators()
        'Select the Actuator...
        SelectActuator(sRow.ActuatorMfgPartNumber)

        btnUpdateSchedule.Enabled = True
    End Sub
#End Region

#Region " EventHandlers "
    ''' <summary>
    ''' Remembers the current actuator and loads the actuators for the selected valve. It narrows
    ''' the actuator drop-downs, binds the grid, reselects the remembered actuator, and finally
    ''' syncs the Add button.
    ''' </summary>
    Private Sub LoadActuators()
        ' An empty selection doesn't overwrite the remembered actuator, so it survives reloads in
        ' which nothing was selected.
        If SelectedActuatorMfgPartNumber <> String.Empty Then
            mvarPreviouslySelectedActuator = SelectedActuatorMfgPartNumber
        End If
        Dim strValveMfgPartNumber As String = SelectedValveMfgPartNumber
        ' With no valve the grid is emptied, while the remembered actuator is kept for the next
        ' load.
        If strValveMfgPartNumber = String.Empty Then
            ActuatorsDataView = Nothing
            dgvActuators.DataSource = Nothing
            Return
        End If

        Dim valverow As DataRow = Valves.GetValveRow(strValveMfgPartNumber)
        Dim bFailPosition As Boolean = (Aldenor.Data.SwDataRow.GetIntegerValue(valverow, "ValveBodyStyle", 0, 0) = 16) Or
              (Aldenor.Data.SwDataRow.GetIntegerValue(valverow, "ValveBodyStyle", 0, 0) = 17)

        If valverow IsNot Nothing Then
            ' Fail position controls are shown only for body styles 16 and 17.
            lblFailPosition.Visible = bFailPosition
            cbxFailPosition.Visible = bFailPosition
        End If

        Dim bLAOnly As Boolean = Aldenor.Data.SwDataRow.GetBooleanValue(SelectedValveRow, "LAOnly")
        ActuatorsDataView = ActuatorTable.LoadActuatorTable(strValveMfgPartNumber, bLAOnly, Valves)
        ' On no actuators the message is shown, and the grid keeps its previous data source.
        If ActuatorsDataView Is Nothing Then
            Aldenor.Windows.Forms.SwMessageBox.ShowMessage("No Actuators")
            Return
        End If

        ' Raised while the drop-downs are rebuilt, then lowered before the single FilterActuators
        ' call.
        IgnoreActuatorFilter += 1
        'filter the actuator drop downs based on the actuator data
        For Each kvp As KeyValuePair(Of String, ComboBox) In ActuatorComboBoxes
            FilterValveActuatorDropDowns(kvp.Value, kvp.Key, False)
        Next
        FilterValveActuatorDropDowns(cbxCloseOff, "ActuatorValveCloseOff", False, ActuatorValveCloseOffProperty)
        FilterValveActuatorDropDowns(cbxAuxSwitch, "ActuatorAuxSwitches", False)
        FilterValveActuatorDropDowns(cbxPowerSource, "ActuatorPowerSourceFlags", False)
        FilterValveActuatorDropDowns(cbxActuatorSignalRange, "ActuatorSignalRange", False)
        FilterValveActuatorDropDowns(cbxSafetyFunction, "ActuatorDamperPreselect", False)
        If (bFailPosition) Then
            ' The fail position drop-down is filled only when it is shown.
            FilterValveActuatorDropDowns(cbxFailPosition, "ActuatorFailPosition", False)
        End If
        IgnoreActuatorFilter -= 1

        FilterActuators()

        ' The handler is detached while binding and reselecting, then called once directly, so the
        ' Add button reflects only the final selection.
        RemoveHandler dgvActuators.SelectionChanged, AddressOf dgvActuators_SelectionChanged
        dgvActuators.DataSource = ActuatorsDataView

        If mvarPreviouslySelectedActuator <> String.Empty Then SelectActuator(mvarPreviouslySelectedActuator)

        AddHandler dgvActuators.SelectionChanged, AddressOf dgvActuators_SelectionChanged
        dgvActuators_SelectionChanged(Nothing, Nothing)
    End Sub

    Private Sub dgvActuators_SelectionChanged(sender As Object, e As EventArgs)
        ' Adding requires a selected actuator row.
        btnAddToSchedule.Enabled = dgvActuators.SelectedRows.Count > 0
    End Sub

    Private Sub dgvActuators_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvActuators.CellFormatting
        If e.RowIndex < 0 Then Return
    End Sub

    Private Sub dgvActuators_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvActuators.CellContentClick
        If e.RowIndex < 0 Then Return
    End Sub

    Private Sub cbxMedium_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbxMedium.SelectedIndexChanged
        ConfigureApplicationMode(False, False)
    End Sub

    Private Sub cbxControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxControl.SelectedIndexChanged
        ' A control change also recalculates the Kv/Cv value.
        ConfigureApplicationMode(True, False)
        CalculateKvCv()
    End Sub

    Private Sub cbxPressureIndependent_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxApplication.SelectedIndexChanged
        ConfigureApplicationMode(False, True)
    End Sub

    ''' <summary>
    ''' Wired to cbxApplication, the same event as the handler above. Cv values are adjusted while
    ''' IgnoreValveGroup is raised, then the valves are filtered once.
    ''' </summary>
    Private Sub cbxPipeSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxApplication.SelectedIndexChanged
        IgnoreValveGroup += 1
        AdjustValveCvs()
        IgnoreValveGroup -= 1
        FilterValves()
    End Sub

    Private Sub lnkPivEnergyModeling_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPivEnergyModeling.LinkClicked
        ValveSizer.SetPartSelectionModule(DalvirixPartSelectionType.PivEnergyModeling)
    End Sub

    Private Sub btnClearAll_Click(sender As Object, e As EventArgs) Handles btnClearAll.Click
        ClearFormFilters()
    End Sub

    Private Sub btnClearValveSelection_Click(sender As Object, e As EventArgs) Handles btnClearValveSelection.Click
        ' Actuators depend on the valve, so clearing the valve filters clears the actuator filters
        ' too.
        ClearValveFilters()
        ClearActuatorFilters()
    End Sub

    Private Sub btnClearActuatorSelection_Click(sender As Object, e As EventArgs) Handles btnClearActuatorSelection.Click
        ClearActuatorFilters()
    End Sub

    ''' <summary>
    ''' Resets every input and filter. The valve grid layout suspended here is resumed inside
    ''' ClearValveFilters, so that call must follow.
    ''' </summary>
    Public Overrides Sub ClearFormFilters()
        dgvValvesGroup.SuspendLayout()

        IgnoreValveFilter += 1

        CalculationsForm = Nothing

        For Each cbx As CheckBox In GetBodyStyleCheckBoxes()
            cbx.Checked = False
        Next

        ' Body style tracking is reset to match the unticked boxes.
        mvarCountOfSelectedValveTypes = 0
        mvarButterflyValveTypeSelected = False

        ' Medium falls back to its first item, while control and application are left with no
        ' selection.
        If cbxMedium.Items.Count > 0 Then cbxMedium.SelectedIndex = 0

        cbxControl.SelectedIndex = -1
        cbxApplication.SelectedIndex = -1
        txtCv.Text = ""
        txtDiffPressure.Text = ""
        txtFlow.Text = ""

        IgnoreValveFilter -= 1

        ClearValveFilters()
        ClearActuatorFilters()
    End Sub

    ''' <summary>
    ''' Sets every valve drop-down to no selection while the counter is raised, filters the valves
    ''' once, then deselects the first selected cell so no valve appears chosen.
    ''' </summary>
    Public Sub ClearValveFilters()
        IgnoreValveFilter += 1

        lblCharacterizingDisc.Visible = False
        lblTemperatureSensorWells.Visible = False
        For Each kvp As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            kvp.Value.SelectedIndex = -1
        Next
        cbxBodySize.SelectedIndex = -1

        cbxMaxTemp.SelectedIndex = -1
        cbxBodyRating.SelectedIndex = -1
        cbxPattern.SelectedIndex = -1
        cbxPipeSize.SelectedIndex = -1
        IgnoreValveFilter -= 1

        FilterValves()

        dgvValvesGroup.ResumeLayout()

        If dgvValves.SelectedCells.Count > 0 Then dgvValves.SelectedCells(0).Selected = False
    End Sub

    Public Sub ClearActuatorFilters()
        ' Actuator drop-downs are emptied with the counter raised, then filtered once.
        IgnoreActuatorFilter += 1
        dgvActuators.SuspendLayout()
        For Each kvp As KeyValuePair(Of String, ComboBox) In ActuatorComboBoxes
            kvp.Value.SelectedIndex = -1
        Next
        cbxCloseOff.SelectedIndex = -1
        cbxAuxSwitch.SelectedIndex = -1
        cbxSafetyFunction.SelectedIndex = -1
        cbxActuatorSignalRange.SelectedIndex = -1
        cbxPowerSource.SelectedIndex = -1
        dgvActuators.ResumeLayout()
        IgnoreActuatorFilter -= 1
        FilterActuators()
    End Sub

    Private Sub btnUpdateSchedule_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdateSchedule.Click
        ' Updating needs both a valve and an actuator selected; otherwise nothing happens.
        If SelectedValveRow Is Nothing OrElse SelectedActuatorRow Is Nothing Then Return

        ScheduleManager.UpdateCurrentValveAssemblyScheduleRow(SelectedValveRow, SelectedActuatorRow, GetApplicationParameters())
    End Sub

    Private Sub btnAddToSchedule_Click(sender As System.Object, e As System.EventArgs) Handles btnAddToSchedule.Click
        AddToSchedule(SelectedValveRow, SelectedActuatorRow, Me.ScheduleTableName())
    End Sub

    ''' <summary>
    ''' Adds a valve and actuator pair to the given schedule table. It may first ask for
    ''' confirmation about a 6-way valve without disc, and afterwards shows piping information when
    ''' the new row has a piping package.
    ''' </summary>
    Private Sub AddToSchedule(valveRow As DataRow, actuatorRow As DataRow, intScheduleTableName As ScheduleTableName)

        If valveRow Is Nothing OrElse actuatorRow Is Nothing Then Return
        Dim sRow As ScheduleRow

        'display message, in case of 6-way valve without disc and a matching actuator signal range...
        If Aldenor.Data.SwDataRow.GetIntegerValue(valveRow, "ValveBodyStyle", 0, 0) = 2 AndAlso _
            Aldenor.Data.SwDataRow.GetBooleanValue(valveRow, "ValveNoDisc") Then
            Dim boolWarning As Boolean = False
            ' Actuator signal range codes that trigger the warning for a 6-way valve without disc.
            Dim intVoltagesWhichNeedNoDiscWarning As Integer() = New Integer() {2, 3, 4, 5, 7, 9}

            Dim strSignalRanges As String = Aldenor.Data.SwDataRow.GetStringValue(actuatorRow, "ActuatorSignalRange", "", "")
            For Each intSignalRange As Integer In intVoltagesWhichNeedNoDiscWarning
                ' Signal ranges are stored pipe-delimited, so each code is wrapped in pipes. For
                ' example "|2|" matches "|2||12|" through its first entry and does not match
                ' "|12|".
                Dim strFormattedSignalRange As String = "|" & intSignalRange.ToString & "|"
                If strSignalRanges.Contains(strFormattedSignalRange) Then
                    boolWarning = True
                    Exit For
                End If
            Next

            If boolWarning Then
                If Not DalvirixIgnoredSettings.IgnoreNoDiscWarning Then
                    Dim frm As New frmNoDiscWarning()
                    Dim answer As DialogResult = frm.ShowDialog()
                    ' The checkbox is stored whatever the answer, so even a cancelled dialog can
                    ' turn off later warnings.
                    DalvirixIgnoredSettings.IgnoreNoDiscWarning = frm.chkConfirmAsk.Checked
                    If answer = DialogResult.Cancel Then Return
                End If
            End If
        End If

        ' The added row is new, so any row that was being edited can no longer be updated.
        btnUpdateSchedule.Enabled = False
        sRow = ScheduleManager.AddValveAssemblyToSchedule(valveRow, actuatorRow, GetApplicationParameters(), intScheduleTableName)

        If sRow IsNot Nothing AndAlso sRow.HasPipingPackage() AndAlso DalvirixIgnoredSettings.IgnorePipingInfo = False Then
            Dim frm As New frmPipingForValve()
            frm.Initialize()
            Dim result As DialogResult = frm.ShowDialog()
            ' The dialog's result is unused; only the "don't ask again" choice is kept.
            DalvirixIgnoredSettings.IgnorePipingInfo = frm.chkConfirmAsk.Checked
        End If
    End Sub

    ''' <summary>
    ''' Collects the current inputs for a schedule row. AM pipe size texts come from two lookup
    ''' tables, while other regions use PipeSize. Water computes actual pressure drops from the
    ''' selected valve's Cv ratings, steam passes the inlet pressure through the AM steam
    ''' calculation, and pressure-independent sets only flow, pipe size and CvKvs.
    ''' </summary>
    Public Function GetApplicationParameters() As ValveApplicationParameters
        Dim application As New ValveApplicationParameters
        application.Flow = Flow
        application.PipeSizeValue = PipeSizeValue
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            Dim amLutValveBodysize As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodySize", DalvirixRegion.AM)
            Dim amLutValveBodysizeMetric As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodySizeMetric", DalvirixRegion.AM)

            ' A value of 0 stands for the default pipe size and leaves both texts unset.
            If application.PipeSizeValue <> 0 Then
                'if value is 'Default' (defined by value NULL) it would cause an error
                application.PipeSize = amLutValveBodysize.FindByValue(application.PipeSizeValue).DefaultDisplayText
                application.PipeSizeMetric = amLutValveBodysizeMetric.FindByValue(application.PipeSizeValue).DefaultDisplayText
            End If
        Else
            application.PipeSize = PipeSize
        End If

        If ApplicationMode = ValveApplicationMode.Water Then
            'Calculating ActualPressures...
            'So that we can check, if a given valve and actuator meet the requirements.
            application.DifferentialPressure = DifferentialPressure
            Dim dbCV As Double = Aldenor.Data.SwDataRow.GetDoubleValue(SelectedValveRow, "ValveCvRating", 0.0, 0.0)
            If dbCV > 0.0 Then
                ' From Cv = Q / sqrt(dP), dP = (Q / Cv)^2. For example, flow 10 with Cv 4 gives
                ' 6.25. A Cv of 0 or a missing rating leaves the actual pressure unset.
                Dim dbDP As Double = Math.Pow(application.Flow / dbCV, 2)
                dbDP = Math.Round(dbDP, 2)
                application.ActualDifferentialPressure = dbDP
            End If

            Dim dbCV60 As Double = Aldenor.Data.SwDataRow.GetDoubleValue(SelectedValveRow, "ValveCvRating60", 0.0, 0.0)
            If dbCV60 > 0.0 Then
                Dim dbDP60 As Double = Math.Pow(application.Flow / dbCV60, 2)
                dbDP60 = Math.Round(dbDP60, 2)
                application.ActualDifferentialPressure60 = dbDP60
            End If
        ElseIf ApplicationMode = ValveApplicationMode.Steam Then
            ' In steam mode DifferentialPressure holds the inlet pressure, as EditScheduleRow
            ' writes it. Outside AM the drop and outlet pressure stay 0.
            Dim inletPr As Double = DifferentialPressure
            Dim dbDP As Double = 0
            Dim outletPr As Double = 0
            If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
                DalvirixCalculations.CalculateAmSteamPressureDrop(inletPr, dbDP, outletPr, SelectedControl)
            End If
            application.InletPressure = inletPr
            application.OutletPressure = outletPr
            application.DifferentialPressure = dbDP
        End If
        application.CvKvs = CvKvs
        Return application
    End Function

    Private Sub dgvActuators_CellDoubleClick(sender As System.Object, e As DataGridViewCellEventArgs) Handles dgvActuators.CellDoubleClick
        ' Double-clicking a data row adds the current selection, just like the Add button.
        If e.RowIndex < 0 Then Return
        btnAddToSchedule_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Adds a pair chosen in a dialog; the schedule table follows the dialog's medium text.
    ''' Application parameters still come from this control's current inputs.
    ''' </summary>
    Private Sub btnAddAssemblyManually_Click(sender As System.Object, e As System.EventArgs) Handles btnAddAssemblyManually.Click
        Dim frmManualSelect As New frmManuallySelectValveActuator

        frmManualSelect.Initialize(Me.Valves)
        If frmManualSelect.ShowDialog() = DialogResult.OK Then
            Dim valve As DataRow = DirectCast(frmManualSelect.cbxValves.SelectedItem, DataRowView).Row
            Dim actuator As DataRow = DirectCast(frmManualSelect.cbxActuators.SelectedItem, DataRowView).Row

            Dim schedulename As ScheduleTableName
            Dim strSelectedMedia As String = frmManualSelect.cbxMedium.Text
            ' The medium text is compared with the translated tab captions; a text matching none
            ' of them adds nothing.
            If strSelectedMedia = DalvirixTextTranslations.GetText("tpWater", "") Then
                schedulename = ScheduleTableName.Water
            ElseIf strSelectedMedia = DalvirixTextTranslations.GetText("tpSteam", "") Then
                schedulename = ScheduleTableName.Steam
            ElseIf strSelectedMedia = DalvirixTextTranslations.GetText("tpPressureIndependent", "") Then
                schedulename = ScheduleTableName.PressureIndependent
            Else
                Return
            End If

            AddToSchedule(valve, actuator, schedulename)
        End If
    End Sub

    Private Sub btnQuickQuote_Click(sender As System.Object, e As System.EventArgs) Handles btnQuickQuote.Click
        ' Switches the parent window to the quick quote module; the parent must implement
        ' IValveSizerForm for the cast to succeed.
        Dim frmValveSizer As IValveSizerForm = DirectCast(ParentForm, IValveSizerForm)
        frmValveSizer.SetPartSelectionModule(DalvirixPartSelectionType.QuickQuote)
    End Sub
#End Region
End Class
