' Links a water valve grid to a dependent actuator grid and keeps both sets of filter drop-downs
' in step with the data currently loaded. Selecting or clicking a valve calls LoadActuators, which
' rebuilds ActuatorsDataView, refills the actuator drop-downs, filters once and rebinds
' dgvActuators. EditScheduleRow goes the other way: it restores a saved row's inputs and
' drop-downs, filters, then selects the saved valve and actuator. The counters IgnoreValveGroup,
' IgnoreValveFilter and IgnoreActuatorFilter are raised around bulk drop-down changes and lowered
' before the single FilterValves or FilterActuators call, so each increment needs its matching
' decrement.
Option Strict Off
Option Explicit On

Imports Aldenor.Controls
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Data
Imports Aldenor.Windows.Forms
Imports Aldenor.Data.Linq

Partial Public Class uctWaterAssemblyPartSelectionV3
    Inherits DalvirixPartSelector

#Region "Valve Functions"


#Region "Valve Helper Functions"


    ''' <summary>
    ''' Sets the back colour of every row's cell in the column, looked up by the column's Name in
    ''' dgvValves, skipping cells whose value is Nothing or whose text is empty.
    ''' </summary>
    Private Sub RecommendColumn(ByVal dgc As DataGridViewColumn, ByVal c As Color)
        For Each dgvr As DataGridViewRow In dgvValves.Rows
            Dim dgc1 As DataGridViewCell = dgvr.Cells(dgc.Name)

            If Not dgc1.Value Is Nothing Then
                If dgc1.Value.ToString <> String.Empty Then
                    dgc1.Style.BackColor = c
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Colours a single cell, and only when its text is non-empty; intRow must be a valid row index
    ''' of dgvValves.
    ''' </summary>
    Private Sub RecommendCellInColumn(ByVal dgc As DataGridViewColumn, ByVal intRow As Integer, ByVal c As Color)
        Dim dgc1 As DataGridViewCell = dgvValves.Rows(intRow).Cells(dgc.Name)

        If dgc1.Value.ToString <> String.Empty Then
            dgc1.Style.BackColor = c
        End If
    End Sub

    ''' <summary>
    ''' ValveGrid() returns a fresh helper that carries only grid references and Valves, so the
    ''' current mode, pressure independence and CvKvs are copied onto it before it centres the
    ''' column.
    ''' </summary>
    Private Sub CenterRecommendColumn()
        With ValveGrid()
            .IsPressureIndependent = IsPressureIndependent : .ApplicationMode = ApplicationMode : .CvKvs = CvKvs
            .CenterRecommendColumn()
        End With
    End Sub

#End Region 'Valve Helper Functions

#Region "Valve Events"

    Private Sub dgvValves_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles dgvValves.Scroll
        ' Only vertical scrolling matters: the group grid's first visible row follows the valve
        ' grid so the rows of both grids stay side by side.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then Exit Sub
        dgvValvesGroup.FirstDisplayedScrollingRowIndex = dgvValves.FirstDisplayedScrollingRowIndex
    End Sub

    Private Sub btnPreviousValveColumn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreviousValveColumn.Click
        ' Column 0 is already the first column, so there is nothing earlier to step back to.
        If dgvValves.FirstDisplayedScrollingColumnIndex = 0 Then Exit Sub
        IncrementDisplayedValveColumn(-1)
    End Sub

    Private Sub btnNextValveColumn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNextValveColumn.Click
        ' The step is skipped when the first displayed column index equals the column count.
        If dgvValves.FirstDisplayedScrollingColumnIndex = dgvValves.Columns.Count Then Exit Sub
        IncrementDisplayedValveColumn(1)
    End Sub

    ''' <summary>
    ''' Each call goes through a new WaterValveGrid built by ValveGrid(); the helper itself keeps no
    ''' state between calls.
    ''' </summary>
    Private Sub IncrementDisplayedValveColumn(ByVal intAmount As Integer)
        ValveGrid().IncrementDisplayedValveColumn(intAmount)
    End Sub

    ''' <summary>
    ''' The shared valve grid steps (WaterValveGrid) on this selector's grids.
    ''' </summary>
    Private Function ValveGrid() As WaterValveGrid
        ' Builds a new wrapper on every call, so any setting such as ApplicationMode must be set
        ' on the same instance before its method is used.
        Return New WaterValveGrid With {.dgvValves = dgvValves, .dgvValvesEffectiveDpv = dgvValvesEffectiveDpv,
            .btnPreviousValveColumn = btnPreviousValveColumn, .btnNextValveColumn = btnNextValveColumn, .Valves = Valves}
    End Function

    Private Sub dgvValvesGroup_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvValvesGroup.SelectionChanged
        '********************************************************************************
        'View is the basic form module procedure connected to the views selectionchanged.
        '********************************************************************************
        If dgvValvesGroup.SelectedRows.Count = 0 Then Exit Sub
        ' The group grid keeps no selection. Deselecting raises this event again, and that call
        ' stops at the zero-count check above.
        dgvValvesGroup.SelectedRows(0).Selected = False
    End Sub

    ''' <summary>
    ''' Selecting a valve in the valve grid loads the actuators for that valve.
    ''' </summary>
    Private Sub dgvValves_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvValves.SelectionChanged
        ' Runs with an amount of zero on every selection change, before the
        ' IgnoreValveSelectionChanged check, so it still runs while actuator reloading is
        ' suppressed.
        IncrementDisplayedValveColumn(0)
        If IgnoreValveSelectionChanged Then Exit Sub
        LoadActuators()
    End Sub

    ''' <summary>
    ''' True when Valves returns a non-empty data sheet name for the part number.
    ''' </summary>
    Public Function ValveHasPdf(ByVal strValveMfgPartNumber As String) As Boolean
        Return Valves.GetDataSheetForValve(strValveMfgPartNumber) <> String.Empty
    End Function

    Private Sub dgvValves_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvValves.CellClick
        ' Only when ValveCellClick returns True does CalculateEffectiveDpv run, and it runs before
        ' LoadActuators.
        If ValveGrid().ValveCellClick(e, SelectedValveMfgPartNumber) Then
            CalculateEffectiveDpv()
            LoadActuators()
        End If
    End Sub

#End Region 'Valve Events

#Region "Valve Combo Box Events"

    ''' <summary>
    ''' Refreshes the registered valve drop-downs from the current valve application view. It then
    ''' refreshes the fixed ones, whose lookup-table name is passed explicitly; body size and max
    ''' temp take it from the property values.
    ''' </summary>
    Private Sub ValvesApplicationDataView_Changed(ByVal sender As Object, ByVal e As EventArgs)
        For Each keyvalue As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            FilterValveActuatorDropDowns(keyvalue.Value, keyvalue.Key, True)
        Next

        FilterValveActuatorDropDowns(cbxBodySize, "ValveBodySize", True, ValveBodySizeProperty)
        FilterValveActuatorDropDowns(cbxMaxTemp, "ValveMaxTemp", True, ValveMaxTempProperty)
        FilterValveActuatorDropDowns(cbxBodyRating, "ValveBodyRatingEu", True, "ValveBodyRatingEu")
        FilterValveActuatorDropDowns(cbxBodyRatingPn, "ValveBodyRatingPnFlags", True, "ValveBodyRatingPnFlags")

        FilterValveActuatorDropDowns(cbxLeakageRate, "ValveLeakage", True, "ValveLeakage")

        FilterValveActuatorDropDowns(cbxOperatingMode, "ValveOperatingModeFlags", True, "ValveOperatingModeFlags")
    End Sub

    ''' <summary>
    ''' Fills a drop-down with only the lookup entries whose integer value occurs in the column, and
    ''' keeps the user's earlier pick when that value is still present. For example, a string cell
    ''' "|150||200|" becomes "|150;200|", then "150;200", and yields the values 150 and 200.
    ''' </summary>
    Private Sub FilterValveActuatorDropDowns(ByVal cbx As ComboBox, ByVal strColumName As String, ByVal boolValves As Boolean, Optional ByVal strEnumerationName As String = "")
        If strEnumerationName = String.Empty Then strEnumerationName = strColumName
        Dim dt As DataTable

        If boolValves Then
            ' ToTable with True returns only the distinct values of the one column.
            dt = Valves.ValveApplicationDataView.ToTable(True, strColumName)
        Else
            ' A new DataView over the whole table ignores the RowFilter that LoadActuators puts on
            ' ActuatorsDataView, so values hidden by that filter still count here.
            dt = New System.Data.DataView(ActuatorsDataView.Table).ToTable(True, strColumName)
        End If

        FilterDropDowns(cbx, strColumName, dt, strEnumerationName, AutoSelectedComboBoxes)

        Dim sfSelected As LookUpValue = Nothing
        If strEnumerationName = String.Empty Then strEnumerationName = strColumName
        ' Only a real user choice is remembered: index 0 and drop-downs listed in
        ' AutoSelectedComboBoxes are not.
        If cbx.SelectedIndex > 0 AndAlso Not AutoSelectedComboBoxes.Contains(cbx.Name) Then sfSelected = CType(cbx.SelectedItem, LookUpValue)
        Dim lstValue As New System.Collections.Generic.List(Of Integer)
        Dim strValveMfgPartNumber As String = SelectedValveMfgPartNumber

        ' For the signal range, a PIQCV valve whose selected cell is orange allows only 150, and a
        ' three-way QCV valve allows 150, 160 and 200, in place of the values read from the data.
        ' Both branches read dgvValves.SelectedCells(0), so a valve cell must be selected.
        If strColumName = "ActuatorSignalRange" AndAlso CType(Valves.GetValveBodyStyleForValve(strValveMfgPartNumber), Integer) = ValveBodyStyle.PIQCV AndAlso dgvValves.SelectedCells(0).Style.BackColor = Color.Orange Then
            lstValue.Add(150)
        ElseIf strColumName = "ActuatorSignalRange" AndAlso CType(Valves.GetValveBodyStyleForValve(strValveMfgPartNumber), Integer) = ValveBodyStyle.QCV AndAlso Valves.GetIntegerValueForValve(strValveMfgPartNumber, "ValvePattern") = ValvePattern.ThreeWay Then
            lstValue.Add(150)
            lstValue.Add(160)
            lstValue.Add(200)
        Else
            For Each dr As DataRow In dt.Rows
                ' String columns hold pipe-wrapped values: doubled pipes become separators and the
                ' single pipes left are dropped before splitting on ";".
                If dt.Columns(strColumName).DataType.Equals(GetType(String)) Then
                    Dim strValues As String = SwDataRow.GetStringValue(dr, strColumName, "", "")
                    strValues = strValues.Replace("||", ";").Replace("|", "")
                    Dim arrValues() As String = strValues.Split(";"c)

                    For Each strValue As String In arrValues
                        ' Parts that do not parse come back as -1 and are skipped, so an empty
                        ' cell adds nothing.
                        Dim iValue As Integer = Aldenor.Types.SwInteger.Parse(strValue, -1, "")
                        If iValue = -1 Then
                            Continue For
                        End If

                        If Not lstValue.Contains(iValue) Then lstValue.Add(iValue)
                    Next
                ElseIf dt.Columns(strColumName).DataType.Equals(GetType(Boolean)) Then
                    ' Boolean columns map to 1 for True and 0 for False, so at most two values are
                    ' added.
                    Dim i As Integer

                    If SwDataRow.GetBooleanValue(dr, strColumName, False, False) Then
                        i = 1
                    Else
                        i = 0
                    End If

                    If Not lstValue.Contains(i) Then lstValue.Add(i)
                Else
                    ' Other columns are read as integers with the sign removed, so -3 and 3 both
                    ' give 3, and a missing value gives 0.
                    Dim i As Integer = Math.Abs(SwDataRow.GetIntegerValue(dr, strColumName, 0, 0))
                    If Not lstValue.Contains(i) Then lstValue.Add(i)
                End If
            Next
        End If

        ' With no lookup table of that name, the drop-down is left as FilterDropDowns set it, and
        ' the earlier pick is not restored.
        Dim objLut As LookUpTable = LookUpTableDictionary.FindLookUpTable(strEnumerationName)
        If objLut Is Nothing Then Exit Sub

        Dim filteredLookUpTable = objLut.FilterByValues(lstValue)

        ' Any exception from loading is caught and discarded, so the restore step below still
        ' runs.
        Try
            LoadDropDownFromLookUpTable(cbx, filteredLookUpTable)
        Catch ex As Exception
        End Try

        ' The earlier pick is restored only if its value is still among the collected values.
        If Not sfSelected Is Nothing AndAlso lstValue.Contains(sfSelected.Value) Then
            cbx.SelectedValue = sfSelected.Value
        End If
    End Sub

    Private Sub btnViewValvePdf_Click(sender As Object, e As EventArgs)
        ' Nothing opens when the valve has no data sheet name.
        Dim strPdfSheet As String = Valves.GetDataSheetForValve(SelectedValveMfgPartNumber)
        If strPdfSheet <> String.Empty Then
            DalvirixGlobals.Current.ShowPdfFile(strPdfSheet)
        End If
    End Sub

#End Region 'Valve Combo Box Events

#End Region 'Valve Functions

#Region "Edit Schedule Functions"

    ''' <summary>
    ''' Cancelling only disables the update button; the form inputs keep the values EditScheduleRow
    ''' loaded.
    ''' </summary>
    Public Overrides Sub CancelEditScheduleRow()
        btnUpdateSchedule.Enabled = False
    End Sub

    Public Overrides Sub EditScheduleRow(ByVal sRow As ScheduleRow)
        ' The counters are raised first so that clearing filters and setting inputs and drop-downs
        ' do not each start a filter pass.
        IgnoreValveGroup += 1
        IgnoreValveFilter += 1
        Me.IgnoreCvInputChanges = True

        ClearFormFilters()

        Select Case sRow.Application
            Case ValveApplicationMode.Water
                Me.ApplicationMode = ValveApplicationMode.Water
                ' Stored values are converted to display units for the row's application; water
                ' flows are also rounded to two decimals.
                Me.Flow = Math.Round(DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "Flow", 0, 0), ValveApplicationMode.Water), 2)
                Me.FlowS2 = Math.Round(DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "FlowS2", 0, 0), ValveApplicationMode.Water), 2)
                Me.DifferentialPressure = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "DifferentialPressure", 0, 0))
                Me.DifferentialPressureS2 = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "DifferentialPressureS2", 0, 0))
                Me.CvKvs = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "RequiredCvKvs", 0, 0))
                Me.CvKvsS2 = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "RequiredCvKvsS2", 0, 0))

            Case ValveApplicationMode.Steam
                Me.ApplicationMode = ValveApplicationMode.Steam
                Me.Flow = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "Flow", 0, 0), ValveApplicationMode.Steam)
                Me.OutletPressure = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "OutletPressure", 0, 0))
                ' For steam, the inlet pressure is shown through the DifferentialPressure
                ' property.
                Me.DifferentialPressure = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "InletPressure", 0, 0))
                Me.CvKvs = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "RequiredCvKvs", 0, 0))

            Case ValveApplicationMode.PressureIndependent
                Me.ApplicationMode = ValveApplicationMode.PressureIndependent
                Me.Flow = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "RequiredFlow", 0, 0), ValveApplicationMode.PressureIndependent)
                Me.FlowS2 = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "RequiredFlowS2", 0, 0), ValveApplicationMode.PressureIndependent)
        End Select

        ' Ticks the body style check box that matches the saved valve, when one exists.
        Dim cbx As CheckBox = GetBodyStyleCheckBox(sRow.ValveRow)

        If Not cbx Is Nothing Then
            cbx.Checked = True
        End If

        For Each keyvalue As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            FilterDropDownOnRow(sRow.ValveRow, keyvalue.Key, keyvalue.Value)
        Next

        FilterDropDownOnRow(sRow.ValveRow, "ValveBodySize", cbxBodySize)
        FilterDropDownOnRow(sRow.ValveRow, "ValvePattern", cbxPattern)
        FilterDropDownOnRow(sRow.ValveRow, "ValveBodyRatingEu", cbxBodyRating)
        FilterDropDownOnRow(sRow.ValveRow, "ValveBodyRatingPnFlags", cbxBodyRatingPn)

        ' Lowering the counters before FilterValves lets one filter pass see every restored
        ' drop-down at once.
        IgnoreValveFilter -= 1
        IgnoreValveGroup -= 1
        Me.IgnoreCvInputChanges = False
        FilterValves()
        ' The valve is selected after filtering so that it is present in the filtered grid.
        SelectValve(sRow.ValveRow)
        ' Selecting the cell in code does not raise SelectionChanged everywhere (Mono), so the
        ' valve's actuators are loaded here.
        LoadActuators()
        ' Rows flagged IsLaValvePart stop after the valve, so actuator drop-downs are not restored
        ' and btnUpdateSchedule is not enabled here.
        If sRow.IsLaValvePart Then Exit Sub

        ' The same counter pattern is used for actuators. Some drop-downs are matched by the
        ' control's Name and others by a column name.
        IgnoreActuatorFilter += 1
        FilterDropDownOnRow(sRow.ActuatorRow, cbxRunningTime.Name, cbxRunningTime)
        FilterDropDownOnRow(sRow.ActuatorRow, "ActuatorPowerSourceFlags", cbxPowerSource)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxActuatorSignalRange.Name, cbxActuatorSignalRange)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxSafetyFunction.Name, cbxSafetyFunction)
        FilterDropDownOnRow(sRow.ActuatorRow, "ActuatorValveCloseOff", cbxCloseOff)
        IgnoreActuatorFilter -= 1
        FilterActuators()
        SelectActuator(sRow.ActuatorMfgPartNumber)

        btnUpdateSchedule.Enabled = True
    End Sub

#End Region 'Edit Schedule Functions

#Region "Actuator Functions"


#Region "Actuator Helper Functions"

    ''' <summary>
    ''' True when ActuatorPdf finds a non-empty data sheet name.
    ''' </summary>
    Public Function ActuatorHasPdf(ByVal strActuatorMfgPartNumber As String) As Boolean
        Return ActuatorPdf(strActuatorMfgPartNumber) <> String.Empty
    End Function

    ''' <summary>
    ''' Looks up the first row with this MfgPartNumber in the whole actuator table. It returns an
    ''' empty string for an empty part number, a missing view or no match.
    ''' </summary>
    Public Function ActuatorPdf(ByVal strActuatorMfgPartNumber As String) As String
        If strActuatorMfgPartNumber = String.Empty Then
            Return String.Empty
        ElseIf ActuatorsDataView Is Nothing Then
            Return String.Empty
        End If

        ' Single quotes are doubled for the Select expression, so O'X becomes 'O''X'.
        Dim dra As DataRow() = ActuatorsDataView.Table.Select("MfgPartNumber = '" & strActuatorMfgPartNumber.Replace("'", "''") & "'")

        If dra.Length = 0 Then
            Return String.Empty
        Else
            Dim dr As DataRow = dra(0)
            If dr Is Nothing Then Return String.Empty
            Return SwDataRow.GetStringValue(dr, "ActuatorDatasheet", "", "")
        End If
    End Function

    ''' <summary>
    ''' Remembers the current actuator and rebuilds the actuator view for the selected valve. It
    ''' applies any signal-range row filter, refreshes the actuator drop-downs with filtering
    ''' suppressed and filters once. It then rebinds the grid and reselects the remembered actuator
    ''' where possible.
    ''' </summary>
    Private Sub LoadActuators()
        If SelectedActuatorMfgPartNumber <> String.Empty Then
            ' Only a non-empty selection replaces the remembered one, so a blank grid does not
            ' erase the earlier choice.
            mvarPreviouslySelectedActuator = SelectedActuatorMfgPartNumber
        End If

        Dim strValveMfgPartNumber As String = SelectedValveMfgPartNumber

        If strValveMfgPartNumber = String.Empty Then
            ' With no valve selected, both the view and the grid binding are cleared.
            ActuatorsDataView = Nothing
            dgvActuators.DataSource = Nothing
            Exit Sub
        End If

        Dim blnLaValvesOnly As Boolean = SwDataRow.GetBooleanValue(SelectedValveRow, "LAOnly", False, False)
        ActuatorsDataView = ActuatorTable.LoadActuatorTable(strValveMfgPartNumber, blnLaValvesOnly, Valves, IsOperatingModeDiverting)
        If ActuatorsDataView Is Nothing Then Exit Sub

        If CType(Valves.GetValveBodyStyleForValve(strValveMfgPartNumber), Integer) = ValveBodyStyle.PIQCV AndAlso dgvValves.SelectedCells(0).Style.BackColor = Color.Orange Then
            ' LIKE '%150%' keeps any signal range text that contains 150.
            ActuatorsDataView.RowFilter = "ActuatorSignalRange LIKE '%150%'"
        End If
        ' The body style checks are PIQCV and QCV, so at most one of these two row filters applies.
        If CType(Valves.GetValveBodyStyleForValve(strValveMfgPartNumber), Integer) = ValveBodyStyle.QCV AndAlso Valves.GetIntegerValueForValve(strValveMfgPartNumber, "ValvePattern") = ValvePattern.ThreeWay Then
            ActuatorsDataView.RowFilter = "ActuatorSignalRange LIKE '%150%' OR ActuatorSignalRange LIKE '%200%'"
        End If

        IgnoreActuatorFilter += 1

        For Each keyvalue As KeyValuePair(Of String, ComboBox) In ActuatorComboBoxes
            FilterValveActuatorDropDowns(keyvalue.Value, keyvalue.Key, False)
        Next

        ' These drop-downs are refreshed by explicit column name in addition to the registered
        ' ones.
        FilterValveActuatorDropDowns(cbxCloseOff, ActuatorValveCloseOffProperty, False, ActuatorValveCloseOffProperty)
        FilterValveActuatorDropDowns(cbxAuxSwitch, "ActuatorAuxSwitches", False)
        FilterValveActuatorDropDowns(cbxPowerSource, "ActuatorPowerSourceFlags", False)
        FilterValveActuatorDropDowns(cbxActuatorSignalRange, "ActuatorSignalRange", False)
        FilterValveActuatorDropDowns(cbxSafetyFunction, "ActuatorFailSafePositionFlags", False)

        ' The counter drops back before FilterActuators, so the refreshed drop-downs are applied
        ' in a single pass.
        IgnoreActuatorFilter -= 1
        FilterActuators()

        ' For the EU region, valve part numbers starting with "A6" get an extra row appended to
        ' the underlying table. The row holds the valve part number and translated text in place
        ' of an actuator part number.
        If DalvirixGlobals.Current.Region = DalvirixRegion.EU AndAlso strValveMfgPartNumber.StartsWith("A6") Then
            Dim drm As DataRow = ActuatorsDataView.Table.NewRow
            drm("ValveMfgPartNumber") = strValveMfgPartNumber
            drm("ActuatorMfgPartNumber") = DalvirixTextTranslations.GetText("lblManualActuator", "") 'Manual Actuator (Standalone)
            ActuatorsDataView.Table.Rows.Add(drm)
        End If

        ' The handler is detached while the grid is rebound and the old actuator reselected, so
        ' those changes do not toggle the Add button part-way through.
        RemoveHandler dgvActuators.SelectionChanged, AddressOf dgvActuators_SelectionChanged
        dgvActuators.DataSource = ActuatorsDataView

        If mvarPreviouslySelectedActuator <> String.Empty Then
            SelectActuator(mvarPreviouslySelectedActuator)
        End If

        AddHandler dgvActuators.SelectionChanged, AddressOf dgvActuators_SelectionChanged
        ' A direct call sets the Add button from the final selection once the handler is attached
        ' again.
        dgvActuators_SelectionChanged(Nothing, Nothing)
    End Sub


#End Region 'Actuator Helper Functions

#Region "Actuator Events"

    Private Sub dgvActuators_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The Add button is enabled only while at least one whole row is selected.
        btnAddToSchedule.Enabled = dgvActuators.SelectedRows.Count > 0
    End Sub

    Private Sub dgvActuators_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvActuators.CellFormatting
        ' Negative row indexes are headers and are left unformatted.
        If e.RowIndex < 0 Then Exit Sub

        ' The torque column shows torque, or force when torque is empty. When both are empty, the
        ' default formatting is kept.
        If e.ColumnIndex = dgcActuatorTorqueForce.Index Then
            Dim dr As DataRow = SwDataGridView.GetDataRow(dgvActuators, e.RowIndex)
            Dim strText As String = FormatActuatorTorque(dr)
            If strText <> String.Empty Then
                e.Value = strText
                e.FormattingApplied = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prefers ActuatorTorque, then ActuatorForce, and returns an empty string when both are empty
    ''' or the row is Nothing.
    ''' </summary>
    Public Shared Function FormatActuatorTorque(ByVal drActuator As DataRow) As String
        If Not drActuator Is Nothing Then
            Dim strText As String = SwDataRow.GetStringValue(drActuator, "ActuatorTorque", "", "")
            If strText <> String.Empty Then Return strText
            Dim strForce As String = SwDataRow.GetStringValue(drActuator, "ActuatorForce", "", "")
            If strForce <> String.Empty Then Return strForce
        End If

        Return String.Empty
    End Function

    Private Sub dgvActuators_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvActuators.CellClick
        ' A data sheet opens only for clicks in the part number column while the grid's cursor is
        ' a hand. And evaluates both conditions.
        If e.ColumnIndex = dgcActuatorPartNumber.Index And dgvActuators.Cursor.Equals(Cursors.Hand) Then
            Dim dr As DataRow = CType(Me.dgvActuators.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            Dim strPdfSheet As String = SwDataRow.GetStringValue(dr, "ActuatorDatasheet", "", "")
            If strPdfSheet <> String.Empty Then
                DalvirixGlobals.Current.ShowPdfFile(strPdfSheet)
            End If
        End If
    End Sub

#End Region 'Actuator Events


#End Region 'Actuator Functions

End Class
