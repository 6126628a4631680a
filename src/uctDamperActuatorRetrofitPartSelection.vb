' A user control for choosing a retrofit actuator, for either a damper or an existing valve, and
' for adding the chosen grid row to the schedule or updating a schedule row with it. A radio
' button sets the mode through chk_Checked, and the DamperActuatorPicked flag then decides which
' combos and which ScheduleManager call are used. In damper mode, picking a manufacturer and then
' a model binds the grid directly. In valve mode, six cascading combos run type, manufacturer,
' model, size, close-off pressure and pattern; each handler clears the levels below it with
' ClearBoxes and loads the next level, and a list with one entry picks itself. After the pattern
' is chosen, four actuator filter combos narrow ValveRetroDataView through a row filter, and
' boolIgnoreFilter stops those combos from re-entering FilterRetroGrid while it or ClearBoxes
' changes them.
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Windows.Forms
Imports Aldenor.Data
Imports Aldenor.Types

Public Class uctDamperActuatorRetrofitPartSelection
    Inherits DalvirixPartSelector

    ''' <summary>
    ''' Tells SetUpGridColumns which extra columns to show; Unknown has no case there, so only the
    ''' shared columns would be visible.
    ''' </summary>
    Private Enum Retrofits
        Unknown
        DamperActuator
        Valve
    End Enum

    ''' <summary>
    ''' True only after the damper radio button is checked. It decides which combos
    ''' GetRetrofitParameters reads, which schedule call the add button makes, whether remarks come
    ''' from the Comments column, and whether linkage-only adds are allowed.
    ''' </summary>
    Private Property DamperActuatorPicked As Boolean
    ''' <summary>
    ''' Detail rows for the chosen damper model; this view is replaced and rebound each time a model
    ''' is selected.
    ''' </summary>
    Private Property DamperActuatorRetroDataView As DataView
    ''' <summary>
    ''' Actuator rows for the full valve selection, bound to the grid in valve mode. Its RowFilter
    ''' carries the actuator filter combos, and its Table feeds the filter dropdowns and the
    ''' recommended-row search. It is assigned only in ValvePatternSelected.
    ''' </summary>
    Private Property ValveRetroDataView As DataView
    ''' <summary>
    ''' Last filter string passed to SetValveRetroFilter, so that an identical filter is not applied
    ''' to the view a second time.
    ''' </summary>
    Private Property ValveRetroFilter As String

    'The changes below are to fix a known bug where the combo boxes refresh
    'extremely slowly if a change is made when one of the other combo boxes 
    'has a selected item of "*Unknown" and is disabled.  Because of this,
    'when these disabled combo boxes change *and* they are in the "*Unknown"
    'state then the cascading refresh simply will not happen.
    Private boolIgnoreFilter As Boolean = False

#Region " BASE PROPERTIES "

    ''' <summary>
    ''' Returns the same selection type in both damper and valve mode.
    ''' </summary>
    Public Overrides ReadOnly Property PartSelectionType() As DalvirixPartSelectionType
        Get
            Return DalvirixPartSelectionType.RetroFit
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Shared handler for the generated retrofit radio buttons; InitializePreselectionCategories
    ''' wires it in. The button named optBodyStyle1 selects damper mode and any other button selects
    ''' valve mode. Each branch switches which groups and filter combos are enabled, sets the
    ''' translated disclaimer, rebuilds the grid columns and sets the mode flag.
    ''' </summary>
    Private Sub chk_Checked(ByVal sender As Object, ByVal e As EventArgs)
        Dim rdo As RadioButton

        rdo = CType(sender, RadioButton)
        ' Unchecking the previously selected button also reaches this handler; the guard makes
        ' sure only the newly checked button sets the mode.
        If rdo.Checked Then
            If rdo.Name = "optBodyStyle1" Then
                grpDamperActuatorApplication.Enabled = True
                lblRetrofitNominalVoltage.Enabled = False
                lblRetrofitAuxilliarySwitch.Enabled = False
                lblRetrofitControlSignal.Enabled = False
                lblRetrofitType.Enabled = False
                cbxNominalVoltage.Enabled = False
                cbxAuxilliarySwitch.Enabled = False
                cbxControlSignal.Enabled = False
                cbxType.Enabled = False
                btnClearActuatorSelection.Enabled = False
                lblActuatorSelection.Enabled = False
                dgvRetrofit.Enabled = True
                grpValveAccessoryAndLinkageSelection.Enabled = True
                grpValveRetrofitApplication.Enabled = False
                txtDisclaimerRetrofit.Text = DalvirixTextTranslations.GetText("lblDamperDisclaimer", "")
                txtDisclaimerRetrofit.ForeColor = Color.Black
                lnkDamperSizing.Visible = True

                ' SetUpGridColumns also unbinds the grid, so rows from the valve mode cannot
                ' remain under the damper columns.
                SetUpGridColumns(Retrofits.DamperActuator)
                txtRemarks.Enabled = True
                DamperActuatorPicked = True
                ' Linkage-only adds exist only for valves; dgvRetrofit_SelectionChanged applies
                ' the same rule again whenever the selection moves.
                btnAddLinkageOnly.Enabled = False
            Else
                grpDamperActuatorApplication.Enabled = False
                lblRetrofitNominalVoltage.Enabled = True
                lblRetrofitAuxilliarySwitch.Enabled = True
                lblRetrofitControlSignal.Enabled = True
                lblRetrofitType.Enabled = True
                cbxNominalVoltage.Enabled = True
                cbxAuxilliarySwitch.Enabled = True
                cbxControlSignal.Enabled = True
                cbxType.Enabled = True
                btnClearActuatorSelection.Enabled = True
                dgvRetrofit.Enabled = True
                grpValveAccessoryAndLinkageSelection.Enabled = True
                grpValveRetrofitApplication.Enabled = True
                txtDisclaimerRetrofit.Text = DalvirixTextTranslations.GetText("lblValveDisclaimer", "")
                txtDisclaimerRetrofit.ForeColor = Color.Black
                lnkDamperSizing.Visible = False

                SetUpGridColumns(Retrofits.Valve)
                ' Remarks are filled only in damper mode, from the selected row's Comments column.
                txtRemarks.Enabled = False
                DamperActuatorPicked = False
            End If

            ' Runs after the mode is set, so every selection left over from the other mode is
            ' cleared and the grid is empty.
            ResetControls()
        End If
    End Sub

    ''' <summary>
    ''' Opens the manual actuator picker over the full damper actuator and torque chart tables. On
    ''' OK with a row chosen, the row goes to the schedule through the valve retrofit call, with
    ''' default RetrofitParameters and no linkage-only flag, whichever mode is active.
    ''' </summary>
    Private Sub btnRetrofitManualSelection_Click(sender As Object, e As EventArgs) Handles btnRetrofitManualSelection.Click
        Dim dlg As New frmDamperActuatorManualSelection
        Dim act As DataRow

        Dim dvActuators As DataView = ActuatorTable.LoadDamperActuators()
        Dim dvTorqueChart As DataView = ActuatorTable.LoadTorqueChart()
        ' If either table fails to load, the dialog is never shown and nothing happens.
        If dvActuators Is Nothing OrElse dvTorqueChart Is Nothing Then Exit Sub
        dlg.Initialize(dvActuators.Table, dvTorqueChart.Table)
        If dlg.ShowDialog() = DialogResult.OK Then
            act = dlg.SelectedActuatorRow
            ' The dialog can return OK without a row being chosen, which is treated like Cancel.
            If act Is Nothing Then Exit Sub

            ScheduleManager.AddValveRetrofitToSchedule(act, New RetrofitParameters, False)
        End If
    End Sub

    ''' <summary>
    ''' Adds the selected grid row to the schedule through the call for the active mode, and does
    ''' nothing when no row is selected. The double-click handler also calls it with Nothing
    ''' arguments, which are not used.
    ''' </summary>
    Private Sub btnAddToSchedule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddToSchedule.Click
        Dim act As DataRow

        If DamperActuatorPicked Then
            act = GetSelectedDataRow()
            If act Is Nothing Then Exit Sub

            ' GetRetrofitParameters records the manufacturer and model the user picked next to the
            ' actuator row itself.
            ScheduleManager.AddDamperRetrofitToSchedule(act, GetRetrofitParameters())
        Else
            Dim vlv As DataRow = GetSelectedDataRow()
            If vlv Is Nothing Then Exit Sub

            ScheduleManager.AddValveRetrofitToSchedule(vlv, GetRetrofitParameters(), False)
        End If
    End Sub

    ''' <summary>
    ''' Same as the valve add, except the third argument is True. The button is enabled only in
    ''' valve mode, and only for a selected row whose RetrofitAssembly flag is false.
    ''' </summary>
    Private Sub btnAddLinkageOnly_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddLinkageOnly.Click
        Dim vlv As DataRow = GetSelectedDataRow()
        If vlv Is Nothing Then Exit Sub
        ScheduleManager.AddValveRetrofitToSchedule(vlv, GetRetrofitParameters(), True)
    End Sub

    ''' <summary>
    ''' Enabled only while a schedule row is being edited (EditScheduleRow turns it on). The
    ''' selected grid row and the current combo parameters replace that schedule row's content.
    ''' </summary>
    Private Sub btnUpdateSchedule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdateSchedule.Click
        If GetSelectedDataRow() Is Nothing Then Exit Sub
        ScheduleManager.UpdateCurrentRetrofitScheduleRow(GetSelectedDataRow, GetRetrofitParameters)
    End Sub

    ''' <summary>
    ''' Copies the current combo choices of the active mode into a RetrofitParameters object.
    ''' SelectedItem is dereferenced directly, so every combo in the active path must have a
    ''' selection. A selected grid row in valve mode normally implies this, because the grid is
    ''' bound only once the pattern is chosen.
    ''' </summary>
    Private Function GetRetrofitParameters() As RetrofitParameters
        Dim parameters As New RetrofitParameters
        If DamperActuatorPicked Then
            parameters.Manufacturer = cbxDamperActuatorManufacturer.SelectedItem.ToString
            parameters.ModelNumber = cbxActuatorModelNumber.SelectedItem.ToString
        Else
            parameters.Manufacturer = cbxValveManufacturer.SelectedItem.ToString
            parameters.ModelNumber = cbxValveModelNumber.SelectedItem.ToString
            ' Gives 0 when no close-off pressure is selected.
            parameters.ValveCloseOff = GetSelectedCloseOffPressure()
            parameters.ValvePattern = cbxValvePattern.SelectedItem.ToString
            ' Stores the integer Value of the size lookup entry rather than its display text, so
            ' the saved size does not depend on the metric or imperial display.
            parameters.ValveSize = CType(cbxValveSize.SelectedItem, LookUpValue).Value
            ' The type combo is bound to a DataView, so its SelectedItem is a DataRowView; both
            ' the code and the display text are taken from that row.
            Dim drv As DataRowView = CType(cbxValveType.SelectedItem, DataRowView)
            parameters.ValveType = SwDataRow.GetStringValue(drv.Row, "ValveType", "", "")
            parameters.ValveTypeText = SwDataRow.GetStringValue(drv.Row, "ValveTypeText", "", "")
        End If
        Return parameters
    End Function

    ''' <summary>
    ''' Reloads the damper model list for the chosen manufacturer's text, using the first column of
    ''' each returned row. A reset to index -1 exits early and leaves the model list untouched.
    ''' </summary>
    Private Sub DamperActuatorManufacturerSelected(ByVal sender As Object, ByVal e As EventArgs) Handles cbxDamperActuatorManufacturer.SelectedIndexChanged
        If cbxDamperActuatorManufacturer.SelectedIndex < 0 Then Exit Sub

        cbxActuatorModelNumber.Items.Clear()

        Dim dv As DataView = RetrofitTables.LoadDamperActuatorModelsRetrofit(cbxDamperActuatorManufacturer.Text)
        cbxActuatorModelNumber.Text = String.Empty

        For Each dr As DataRowView In dv
            cbxActuatorModelNumber.Items.Add(dr(0).ToString)
        Next
    End Sub

    Private Sub DamperActuatorModelSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cbxActuatorModelNumber.SelectedIndexChanged

        'If the selected actuator is a fire and smoke actuator then show an 
        'error for now.  Later the distinction will be made and the above will
        'remove those actuators from the list before they are added to the 
        'dropdown list
        If RetrofitTables.IsFireAndSmoke(cbxActuatorModelNumber.Text) Then
            ' Cancelling the fire-and-smoke dialog clears the grid and stops. Any other result
            ' goes on to load the model details.
            Dim info As New frmDamperActuatorFireSmokeDialog
            If info.ShowDialog() = DialogResult.Cancel Then
                dgvRetrofit.DataSource = Nothing
                Exit Sub
            End If
        End If

        ' Unbinds first, so the grid is empty if the detail query returns Nothing.
        dgvRetrofit.DataSource = Nothing

        DamperActuatorRetroDataView = RetrofitTables.LoadDamperActuatorModelDetailRetrofit(cbxActuatorModelNumber.Text)

        If DamperActuatorRetroDataView Is Nothing Then Exit Sub

        dgvRetrofit.DataSource = DamperActuatorRetroDataView

        ' Rows exist only after the DataSource is set, so the highlighting runs here. A row whose
        ' RecommendOrder is exactly 1 is painted light green in every cell.
        For Each gridRow As DataGridViewRow In dgvRetrofit.Rows
            Dim dataRow As DataRow = SwDataGridView.GetDataRow(gridRow)
            If SwDataRow.GetIntegerValue(dataRow, "RecommendOrder", 0, 0) = 1 Then
                For Each c As DataGridViewCell In gridRow.Cells
                    c.Style.BackColor = Color.LightGreen
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Clears the valve cascade from a given depth downward; thisLevel counts how many levels above
    ''' the actuator filters are cleared. For example, ClearBoxes(3) from ValveModelNumberSelected
    ''' empties size, close-off and pattern, plus the four actuator filter combos and the
    ''' description, but keeps type, manufacturer and model. Every level unbinds the grid.
    ''' boolIgnoreFilter is held True so that clearing the filter combos does not run
    ''' FilterRetroGrid against a view that is being discarded.
    ''' </summary>
    Private Sub ClearBoxes(ByVal thisLevel As Integer)

        boolIgnoreFilter = True

        ' Unlike the other tests this one is an equality, so only level 5 clears the manufacturer
        ' list.
        If thisLevel = 5 Then
            cbxValveManufacturer.Items.Clear()
            cbxValveManufacturer.Text = String.Empty
        End If
        If thisLevel >= 4 Then
            cbxValveModelNumber.Items.Clear()
            cbxValveModelNumber.Text = String.Empty
        End If
        If thisLevel >= 3 Then
            cbxValveSize.Items.Clear()
            cbxValveSize.Text = String.Empty
        End If
        If thisLevel >= 2 Then
            cbxValveCloseOffPressure.Items.Clear()
            cbxValveCloseOffPressure.Text = String.Empty
        End If
        If thisLevel >= 1 Then
            cbxValvePattern.Items.Clear()
            cbxValvePattern.Text = String.Empty
        End If
        If thisLevel >= 0 Then

            ' The actuator filter combos can be data-bound. Windows Forms does not allow Items to
            ' be changed while DataSource is set, so each binding is dropped before Items.Clear.
            cbxNominalVoltage.DataSource = Nothing
            cbxNominalVoltage.Items.Clear()
            cbxNominalVoltage.Text = String.Empty

            cbxAuxilliarySwitch.DataSource = Nothing
            cbxAuxilliarySwitch.Items.Clear()
            cbxAuxilliarySwitch.Text = String.Empty

            cbxControlSignal.DataSource = Nothing
            cbxControlSignal.Items.Clear()
            cbxControlSignal.Text = String.Empty

            cbxType.DataSource = Nothing
            cbxType.Items.Clear()
            cbxType.Text = String.Empty


            txtValveDescAndConfig.Text = String.Empty
        End If

        dgvRetrofit.DataSource = Nothing

        boolIgnoreFilter = False
    End Sub

    ''' <summary>
    ''' Shows the recommendations dialog modally; no result is read back.
    ''' </summary>
    Private Sub lnkRecommendations_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim dlg As New frmRecommendationsDialog
        dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Top of the valve cascade. It clears every level below, and when a type is selected it lists
    ''' that type's companies by the type code held in SelectedValue.
    ''' </summary>
    Private Sub ValveTypeSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxValveType.SelectedIndexChanged
        ClearBoxes(5)
        cbxValveManufacturer.Text = String.Empty

        ' SelectedValue is Nothing while the combo has no selection, for example after
        ' ResetControls sets index -1.
        If cbxValveType.SelectedValue Is Nothing Then Exit Sub

        ' Sorting is turned off while items are added and turned back on afterward, so the
        ' finished list is sorted once.
        cbxValveManufacturer.Sorted = False

        Dim dvtbl As DataView
        dvtbl = RetrofitTables.LoadValveRetroCompanies(cbxValveType.SelectedValue.ToString)
        For Each drv As DataRowView In dvtbl
            Dim strText As String
            strText = SwDataRow.GetStringValue(drv.Row, "ValveCompany", "", "")
            cbxValveManufacturer.Items.Add(strText)
        Next

        cbxValveManufacturer.Sorted = True

        ' If only one company exists it is selected at once, which raises
        ' ValveManufacturerSelected. A chain of single-choice levels therefore fills itself in
        ' down to the grid.
        PreselectCombobox(cbxValveManufacturer)

    End Sub

    ''' <summary>
    ''' Lists body models for the chosen type code and manufacturer text, using the first column of
    ''' each row. It reads cbxValveType.SelectedValue directly, so a valve type must already be
    ''' selected.
    ''' </summary>
    Private Sub ValveManufacturerSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxValveManufacturer.SelectedIndexChanged
        ClearBoxes(4)
        Dim dvtbl As DataView


        dvtbl = RetrofitTables.LoadValveRetroBodyModels(cbxValveType.SelectedValue.ToString, cbxValveManufacturer.Text)
        cbxValveModelNumber.Text = String.Empty
        For Each drv As DataRowView In dvtbl
            cbxValveModelNumber.Items.Add(drv(0).ToString())
        Next

        PreselectCombobox(cbxValveModelNumber)
    End Sub

    ''' <summary>
    ''' Lists valve sizes for type, manufacturer and model. The stored sizes are integers, and each
    ''' is shown as the matching LookUpValue; DisplayMember and ValueMember point the combo at that
    ''' object's DisplayText and Value.
    ''' </summary>
    Private Sub ValveModelNumberSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxValveModelNumber.SelectedIndexChanged
        ClearBoxes(3)

        Dim dvtbl As DataView


        cbxValveSize.DisplayMember = "DisplayText"
        cbxValveSize.ValueMember = "Value"

        dvtbl = RetrofitTables.LoadValveRetroBodySize(cbxValveType.SelectedValue.ToString, cbxValveManufacturer.Text, _
        cbxValveModelNumber.Text)

        Dim strKey As String = "ValveRetrofitSize"
        ' The metric lookup table is chosen when the global unit system is metric, so the same
        ' integer sizes get metric captions.
        If DalvirixGlobals.Current.AmUnitType = DalvirixAmUnitType.Metric Then
            strKey = "ValveRetrofitSizeMetric"
        End If
        Dim lut As LookUpTable = LookUpTableDictionary.FindLookUpTable(strKey)

        For Each drv As DataRowView In dvtbl
            ' The first column is cast to Integer and looked up by value, so the combo holds
            ' LookUpValue objects and not raw numbers.
            Dim lookupValve As LookUpValue = lut.FindByValue(CType(drv(0), Integer))
            cbxValveSize.Items.Add(lookupValve)
        Next

        PreselectCombobox(cbxValveSize)
    End Sub

    ''' <summary>
    ''' Lists close-off pressures for the first four levels. Each caption is converted into the
    ''' current display unit and rounded to a whole number with the unit appended, while the
    ''' SwListBoxItem keeps the raw CloseOffPsi integer. Filtering, saving and edit matching
    ''' therefore use the unconverted value: a row holding 150 keeps 150 as its value whatever
    ''' caption is shown.
    ''' </summary>
    Private Sub ValveSizeSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxValveSize.SelectedIndexChanged
        ClearBoxes(2)

        If cbxValveSize.SelectedItem Is Nothing Then Exit Sub


        Dim dvtbl As DataView = RetrofitTables.LoadValveRetroCloseOffPressure(cbxValveType.SelectedValue.ToString, _
        cbxValveManufacturer.Text, cbxValveModelNumber.Text, CType(cbxValveSize.SelectedItem, LookUpValue).Value)

        For Each drv As DataRowView In dvtbl

            Dim intPressure As Integer = SwDataRow.GetIntegerValue(drv.Row, "CloseOffPsi", 0, 0)
            Dim dblConvPressure As Double = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(intPressure)
            Dim strPressure As String = dblConvPressure.ToString("F0") & " " & DalvirixGlobals.Current.Units.Pressure.DisplayUnit.ToString
            Dim lbItem As SwListBoxItem = New SwListBoxItem(strPressure, intPressure)
            cbxValveCloseOffPressure.Items.Add(lbItem)
        Next

        PreselectCombobox(cbxValveCloseOffPressure)
    End Sub

    ''' <summary>
    ''' Raw close-off integer of the selected item, or 0 when nothing is selected.
    ''' </summary>
    Private Function GetSelectedCloseOffPressure() As Integer
        If cbxValveCloseOffPressure.SelectedIndex < 0 Then Return 0
        Dim lbItem As SwListBoxItem = CType(cbxValveCloseOffPressure.SelectedItem, SwListBoxItem)
        Return lbItem.ValueInteger
    End Function

    ''' <summary>
    ''' Lists valve patterns for all five previous choices, with close-off passed as the raw
    ''' integer.
    ''' </summary>
    Private Sub ValveCloseOffPressureSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxValveCloseOffPressure.SelectedIndexChanged
        ClearBoxes(1)

        Dim dvtbl As DataView = RetrofitTables.LoadValveRetroValvePattern(cbxValveType.SelectedValue.ToString, cbxValveManufacturer.Text, _
        cbxValveModelNumber.Text, CType(cbxValveSize.SelectedItem, LookUpValue).Value, GetSelectedCloseOffPressure())

        For Each drv As DataRowView In dvtbl
            cbxValvePattern.Items.Add(drv(0).ToString())
        Next

        PreselectCombobox(cbxValvePattern)
    End Sub

    ''' <summary>
    ''' Last level of the valve cascade. It loads the candidate actuators, builds the description
    ''' text from the first row, binds the grid sorted by close-off, and fills the four actuator
    ''' filter combos from the loaded table.
    ''' </summary>
    Private Sub ValvePatternSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxValvePattern.SelectedIndexChanged
        ClearBoxes(0)

        Dim drFill As DataRowView
        Dim strDescAndConfig As String
        Dim intBodySize As Integer
        Dim strValveType As String
        Dim strValveCompany As String
        Dim strModelNo As String
        Dim intCloseOffPressure As Integer
        Dim strPattern As String

        strValveType = cbxValveType.SelectedValue.ToString

        strValveCompany = cbxValveManufacturer.Text
        strModelNo = cbxValveModelNumber.Text
        intBodySize = CType(cbxValveSize.SelectedItem, LookUpValue).Value
        intCloseOffPressure = GetSelectedCloseOffPressure()
        strPattern = cbxValvePattern.Text


        ValveRetroDataView = RetrofitTables.LoadValveActuatorDetailRetrofit( _
                                strValveType, strValveCompany, strModelNo, _
                                intBodySize, intCloseOffPressure, strPattern)
        ' Only the first row supplies BodyType and FlowType, so the detail query is expected to
        ' return at least one row once a pattern is chosen.
        drFill = ValveRetroDataView(0)

        strDescAndConfig = String.Empty
        ' Values equal to "N/a" are skipped and the others are joined with ", ". A BodyType of A
        ' with a FlowType of N/a gives "A"; both present gives "A, B".
        If drFill("BodyType").ToString <> "N/a" Then
            If strDescAndConfig.Length > 0 Then strDescAndConfig = strDescAndConfig & ", "
            strDescAndConfig = strDescAndConfig & drFill("BodyType").ToString
        End If
        If drFill("FlowType").ToString <> "N/a" Then
            If strDescAndConfig.Length > 0 Then strDescAndConfig = strDescAndConfig & ", "
            strDescAndConfig = strDescAndConfig & drFill("FlowType").ToString
        End If
        txtValveDescAndConfig.Text = strDescAndConfig


        'Sort bevor first Data-Binding occured
        ValveRetroDataView.Sort = "CloseOffPsi"
        dgvRetrofit.DataSource = ValveRetroDataView


        InitializeActuatorFilterDropDowns()

        'Filtering before assign of the Datagrid Datasource set some column to invisible!!!
        FilterDropDownsOnDataTable(cbxNominalVoltage, "ActuatorPowerSourceFlags", False)
        FilterDropDownsOnDataTable(cbxControlSignal, "ActuatorSignalRange", False)
        FilterDropDownsOnDataTable(cbxAuxilliarySwitch, "ActuatorAuxSwitches", False)
        FilterDropDownsOnDataTable(cbxType, "ActuatorDamperPreselect", False)

    End Sub

    ''' <summary>
    ''' Each of the four actuator filter combos sends its change to FilterRetroGrid, which ignores
    ''' it while boolIgnoreFilter is set.
    ''' </summary>
    Private Sub ValveActuatorNominalVoltageSelected(sender As System.Object, e As System.EventArgs) _
        Handles cbxNominalVoltage.SelectedIndexChanged

        FilterRetroGrid()

    End Sub

    Private Sub ValveActuatorAuxilliarySwitchSelected(sender As System.Object, e As System.EventArgs) _
        Handles cbxAuxilliarySwitch.SelectedIndexChanged

        FilterRetroGrid()
    End Sub


    Private Sub ValveActuatorControlSignalSelected(sender As System.Object, e As System.EventArgs) _
        Handles cbxControlSignal.SelectedIndexChanged

        FilterRetroGrid()
    End Sub

    Private Sub cbxType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
        Handles cbxType.SelectedIndexChanged

        FilterRetroGrid()
    End Sub

#Region "Visual Control Settings and Base Setup"

    ''' <summary>
    ''' Fills the top-level combos, builds the mode radio buttons and clears all selections before
    ''' styling the grid. The grid uses full-row selection, which GetSelectedDataRow relies on.
    ''' </summary>
    Private Sub uctDamperActuatorRetrofit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        InitializeTopLevelComboboxes()
        InitializeDamperActuatorRetrofitPreselection()
        ResetControls()

        With dgvRetrofit
            ValveSizer.FormatDataGridView(dgvRetrofit)
            .ScrollBars = ScrollBars.Both
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End With

        'Must assign after FormatDataGridView
        dgcRetrofitDatasheet.DefaultCellStyle.ForeColor = Color.Blue
        dgcRetrofitDatasheet.DefaultCellStyle.SelectionForeColor = Color.Blue
        dgcRetrofitDatasheet.DefaultCellStyle.Font = New Font(dgvRetrofit.DefaultCellStyle.Font, FontStyle.Underline)

        dgcRetrofitActuator.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        lnkDamperSizing.Visible = False
        ' The manual selection button appears only when the global AltUI flag is set.
        btnRetrofitManualSelection.Visible = DalvirixGlobals.Current.AltUI
        ' Quick quotes exist only in the AM program.
        btnQuickQuote.Visible = (DalvirixGlobals.Current.Region = DalvirixRegion.AM)

    End Sub

    ''' <summary>
    ''' Builds the mode radio buttons inside grpDamperActuatorRetrofitTypes from the region's
    ''' RetrofitPreselect lookup table, with images under Resources\AM, and wires each button to
    ''' chk_Checked. The picture box is then moved into the same group.
    ''' </summary>
    Public Sub InitializeDamperActuatorRetrofitPreselection()

        Dim sPath As String = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\AM\"
        Dim lut As LookUpTable = LookUpTableDictionary.FindLookUpTable("RetrofitPreselect", DalvirixGlobals.Current.Region)

        Dim p As Point = pbRetrofit.Location
        InitializePreselectionCategories(grpDamperActuatorRetrofitTypes, sPath, lut, AddressOf chk_Checked)
        grpDamperActuatorRetrofitTypes.Text = String.Empty
        grpDamperActuatorRetrofitTypes.Controls.Add(pbRetrofit)

    End Sub

    ''' <summary>
    ''' Fills the damper manufacturer list, sorted, from the Manufacture column, and binds the valve
    ''' type combo. ValueMember and DisplayMember are set before DataSource, so SelectedValue gives
    ''' the ValveType code that every Load call in the cascade receives.
    ''' </summary>
    Private Sub InitializeTopLevelComboboxes()

        Dim dvManufacturerDAs As DataView = RetrofitTables.LoadDamperActuatorsManufacturers()

        For Each drvMfgr As DataRowView In dvManufacturerDAs
            Dim strMfgr As String
            strMfgr = SwDataRow.GetStringValue(drvMfgr.Row, "Manufacture", "", "")
            cbxDamperActuatorManufacturer.Items.Add(strMfgr)
        Next

        cbxDamperActuatorManufacturer.Sorted = True

        Dim dvValveRetrofitTypes As DataView = RetrofitTables.LoadValveRetroTypes()

        cbxValveType.ValueMember = "ValveType"
        cbxValveType.DisplayMember = "ValveTypeText"
        cbxValveType.DataSource = dvValveRetrofitTypes

    End Sub

    Private Sub LoadDropDownFromEnumeration(ByVal cbx As ComboBox, ByVal strColumName As String)

        'The names are used to identify the column names from the data-records in the filter functions
        cbx.Name = strColumName

        ' The lookup table is chosen by column name and by the current region, so the listed
        ' options can differ between regions.
        Dim lut As LookUpTable = LookUpTableDictionary.FindLookUpTable(strColumName, DalvirixGlobals.Current.Region)

        LoadDropDownFromLookUpTable(cbx, lut)
    End Sub

    ''' <summary>
    ''' Clears every selection in both modes, the grid and the remarks, and leaves edit mode by
    ''' disabling the update button. Mode switches, Load, ClearFormFilters and UnitsChanged all call
    ''' it.
    ''' </summary>
    Public Sub ResetControls()

        cbxDamperActuatorManufacturer.SelectedIndex = -1
        cbxActuatorModelNumber.SelectedIndex = -1

        cbxValveType.SelectedIndex = -1
        cbxValveManufacturer.SelectedIndex = -1
        cbxValveModelNumber.SelectedIndex = -1
        cbxValveSize.SelectedIndex = -1
        cbxValveCloseOffPressure.SelectedIndex = -1
        cbxValvePattern.SelectedIndex = -1
        txtValveDescAndConfig.Text = ""

        cbxNominalVoltage.SelectedIndex = -1
        cbxAuxilliarySwitch.SelectedIndex = -1
        cbxControlSignal.SelectedIndex = -1
        cbxType.SelectedIndex = -1

        dgvRetrofit.DataSource = Nothing

        txtRemarks.Text = String.Empty

        btnUpdateSchedule.Enabled = False

        grpDamperActuatorApplication.Text = String.Empty
        grpValveRetrofitApplication.Text = String.Empty
        grpValveAccessoryAndLinkageSelection.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Only a list with exactly one entry is selected automatically; an empty list or a list with
    ''' several entries waits for the user.
    ''' </summary>
    Private Sub PreselectCombobox(ByVal thisCombo As ComboBox)
        If thisCombo.Items.Count = 1 Then
            thisCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Unbinds the grid, resets the columns to the set both modes share, and then shows the
    ''' accessory column for dampers, or the close-off, quantity and linkage columns for valves.
    ''' </summary>
    Private Sub SetUpGridColumns(ByVal thisRetrofit As Retrofits)

        dgvRetrofit.DataSource = Nothing

        dgcRetrofitActuator.Visible = True
        dgcRetrofitVoltage.Visible = True
        dgcRetrofitTorque.Visible = True
        dgcRetrofitRunTime.Visible = True
        dgcRetrofitType.Visible = True
        dgcRetrofitControlSignal.Visible = True
        dgcRetrofitAuxSwitch.Visible = True
        dgcRetrofitDatasheet.Visible = True
        dgcRetrofitAccessory.Visible = False
        dgcRetrofitCloseOffPressure.Visible = False
        dgcRetrofitActQty.Visible = False
        dgcRetrofitLinkage.Visible = False

        Select Case thisRetrofit
            Case Retrofits.DamperActuator
                dgcRetrofitAccessory.Visible = True
            Case Retrofits.Valve
                dgcRetrofitCloseOffPressure.Visible = True
                dgcRetrofitActQty.Visible = True
                dgcRetrofitLinkage.Visible = True
        End Select

    End Sub

#End Region

    ''' <summary>
    ''' Replays a saved schedule row into the UI. Checking the radio button switches mode and clears
    ''' everything; the combos are then set from top to bottom so each SelectedIndexChanged loads
    ''' the next list before it is set. Finally the grid row whose actuator cell matches the saved
    ''' part number is selected, and updating is enabled.
    ''' </summary>
    Public Overrides Sub EditScheduleRow(ByVal sRow As ScheduleRow)

        Dim manufacturerText As String = SwDataRow.GetStringValue(sRow.Row, "RetrofitManufacturer", "", "")
        Dim modelNumberText As String = SwDataRow.GetStringValue(sRow.Row, "RetrofitModelNumber", "", "")

        If sRow.RetrofitType = RetrofitStyle.DamperRetrofit Then

            ' Find searches nested controls because the radio buttons sit inside a panel in the
            ' group; index 0 requires that a button with this name exists.
            Dim rdo As RadioButton = CType(grpDamperActuatorRetrofitTypes.Controls.Find("optBodyStyle1", True)(0), RadioButton)
            rdo.Checked = True

            cbxDamperActuatorManufacturer.SelectedItem = manufacturerText
            cbxActuatorModelNumber.SelectedItem = modelNumberText

        Else

            Dim rdo As RadioButton = CType(grpDamperActuatorRetrofitTypes.Controls.Find("optBodyStyle2", True)(0), RadioButton)
            rdo.Checked = True

            Dim lv As LookUpValue


            ' The valve type is matched by its code through SelectedValue; manufacturer, model and
            ' pattern are matched by their text.
            cbxValveType.SelectedValue = SwDataRow.GetStringValue(sRow.Row, "RetrofitValveType", "", "")
            cbxValveManufacturer.SelectedItem = manufacturerText
            cbxValveModelNumber.SelectedItem = modelNumberText

            Dim valveSizeValue As Integer = SwDataRow.GetIntegerValue(sRow.Row, "RetrofitValveSizeValue", 0, 0)
            ' Sizes are LookUpValue objects, so the match is made on the integer Value. If nothing
            ' matches, size stays unselected and the lower levels stay empty.
            For Each lv In cbxValveSize.Items
                If lv.Value = valveSizeValue Then
                    cbxValveSize.SelectedItem = lv
                    Exit For
                End If
            Next

            Dim closeOffValue As Integer = SwDataRow.GetIntegerValue(sRow.Row, "RetrofitValveCloseOff", 0, 0)
            ' Close-off items are matched on the raw integer, so the match does not depend on the
            ' unit used to build the captions.
            For Each lbi As SwListBoxItem In cbxValveCloseOffPressure.Items
                If lbi.ValueInteger = closeOffValue Then
                    cbxValveCloseOffPressure.SelectedItem = lbi
                    Exit For
                End If
            Next
            cbxValvePattern.SelectedItem = SwDataRow.GetStringValue(sRow.Row, "RetrofitValvePattern", "", "")
        End If

        ' Compares each row's actuator cell with the schedule row's manufacturer part number and
        ' selects the first match. This finds something only when the replayed choices have bound
        ' the grid.
        For Each gridRow As DataGridViewRow In dgvRetrofit.Rows
            If gridRow.Cells(dgcRetrofitActuator.Name).Value.ToString = sRow.ActuatorMfgPartNumber Then
                gridRow.Selected = True
                Exit For
            End If
        Next

        btnUpdateSchedule.Enabled = True

    End Sub

    ''' <summary>
    ''' Only leaves edit mode; the current selections and grid stay in place.
    ''' </summary>
    Public Overrides Sub CancelEditScheduleRow()
        btnUpdateSchedule.Enabled = False
    End Sub

    Public Overrides Sub ClearFormFilters()
        ResetControls()
    End Sub

    ''' <summary>
    ''' Close-off captions and grid text are built with the units that were active at load time, so
    ''' a unit change clears all selections and they are rebuilt on the next selection.
    ''' </summary>
    Public Overrides Sub UnitsChanged()
        ClearFormFilters()
    End Sub

#Region "Datagrid 'dgvRetrofit' Functions"

    ''' <summary>
    ''' Handles CellClick, so a click anywhere in a datasheet cell opens the PDF named in the row's
    ''' ActuatorDatasheetLink. Header clicks (row -1) and empty links do nothing.
    ''' </summary>
    Private Sub dgvRetrofit_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRetrofit.CellClick
        Dim drAct As DataRow

        If e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex = dgcRetrofitDatasheet.Index Then
            ' Get the table row for the DataGridView row
            drAct = CType(dgvRetrofit.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            Dim strPdfName As String
            strPdfName = SwDataRow.GetStringValue(drAct, "ActuatorDatasheetLink", "", "")

            If strPdfName <> String.Empty Then
                DalvirixGlobals.Current.ShowPdfFile(strPdfName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the DataRow behind the first selected grid row, or Nothing when no row is selected.
    ''' </summary>
    Private Function GetSelectedDataRow() As DataRow
        If dgvRetrofit.SelectedRows.Count = 0 Then Return Nothing
        Return CType(dgvRetrofit.SelectedRows(0).DataBoundItem, DataRowView).Row
    End Function

    ''' <summary>
    ''' Joins clauses with " AND " and adds a trailing space; an empty clause returns the filter
    ''' unchanged. For example, "" plus "A = 1" gives "A = 1 ", and then adding "B = 2" gives "A = 1
    ''' AND B = 2 ". Because strFilter is ByRef, the caller's variable also picks up the " AND ";
    ''' GetComboFilter passes its own ByVal copy and keeps the return value.
    ''' </summary>
    Private Function AppendFilter(ByRef strFilter As String, ByVal strClause As String) As String

        If strClause = String.Empty Then
            Return strFilter
        End If

        If strFilter <> String.Empty Then
            strFilter = strFilter & " AND "
        End If

        Return strFilter & strClause & " "

    End Function

    ''' <summary>
    ''' With boolIsDependent True, ToTable copies only the rows that pass the view's current
    ''' RowFilter; with False, the complete underlying table is used.
    ''' </summary>
    Private Sub FilterDropDownsOnDataTable(ByVal cbx As ComboBox, ByVal strEnumeration As String, ByVal boolIsDependent As Boolean)

        If boolIsDependent Then
            FilterDropDowns(cbx, strEnumeration, ValveRetroDataView.ToTable, strEnumeration, Nothing)
        Else
            FilterDropDowns(cbx, strEnumeration, ValveRetroDataView.Table, strEnumeration, Nothing)
        End If

    End Sub


#Region "Filter Dropdown Options from DataView"

    ''' <summary>
    ''' Applying the filter and refilling the dropdowns changes combo selections, and those changes
    ''' call back into this method. The flag turns those nested calls into no-ops. The order
    ''' matters: the grid is filtered first, the dropdowns are then narrowed against it, and the
    ''' recommended row is marked on the rows that remain.
    ''' </summary>
    Private Sub FilterRetroGrid()

        If boolIgnoreFilter = True Then Exit Sub

        boolIgnoreFilter = True
        SetValveRetroFilter(GetRetrofitValveFilter())
        FilterValveRetrofitDropDowns()
        MarkRecommendedRow()
        boolIgnoreFilter = False

    End Sub

    ''' <summary>
    ''' Builds the row filter from the four actuator combos joined with AND. Signal range and power
    ''' source use LIKE matching, while aux switches and type use numeric comparison. The dropdown
    ''' filler receives this method as a delegate, and the optional argument drops one column's
    ''' clause from the result.
    ''' </summary>
    Public Function GetRetrofitValveFilter(Optional ByVal strIgnoredFilterField As String = "") As String

        Dim strFilter As String
        strFilter = String.Empty

        If strIgnoredFilterField <> "ActuatorAuxSwitches" Then strFilter = GetComboFilter(strFilter, cbxAuxilliarySwitch, "ActuatorAuxSwitches", False)
        If strIgnoredFilterField <> "ActuatorSignalRange" Then strFilter = GetComboFilter(strFilter, cbxControlSignal, "ActuatorSignalRange", True)
        If strIgnoredFilterField <> "ActuatorPowerSourceFlags" Then strFilter = GetComboFilter(strFilter, cbxNominalVoltage, "ActuatorPowerSourceFlags", True)
        If strIgnoredFilterField <> "ActuatorDamperPreselect" Then strFilter = GetComboFilter(strFilter, cbxType, "ActuatorDamperPreselect", False)

        Return strFilter

    End Function

    ''' <summary>
    ''' Returns the filter unchanged when the combo has no selection or its value is "-1". The LIKE
    ''' clauses look for the value written between pipe characters, so "|3|" is matched but "|13|"
    ''' is not. Selecting power source 3 gives "(ActuatorPowerSourceFlags Like '%|3|%' OR
    ''' ActuatorPowerSourceFlags Like '%|4|%' OR ActuatorPowerSourceFlags Like '%|7|%') ". Power
    ''' source 5 also accepts 4 and 7, power source 1 accepts 7, and control signals 4, 5, 6, 8 and
    ''' 16 accept 7.
    ''' </summary>
    Private Function GetComboFilter(ByVal strFilter As String, ByVal cbx As ComboBox, ByVal strColumnName As String, ByVal boolUseWildcard As Boolean) As String

        'The Name of the combobox is set in the LoadDropDownFromEnumerations-Function the same as the
        'Column-Name of DataTable
        'Add a like search

        If Not (cbx.SelectedIndex <> -1 AndAlso cbx.SelectedValue.ToString <> "-1") Then Return strFilter

        If boolUseWildcard Then

            If cbx.Name = "cbxNominalVoltage" AndAlso cbx.SelectedValue.ToString = "3" Then
                Return AppendFilter(strFilter, "(" & strColumnName & " Like '%|" & cbx.SelectedValue.ToString & "|%' OR " & strColumnName & " Like '%|4|%' OR " & strColumnName & " Like '%|7|%')")
            ElseIf cbx.Name = "cbxNominalVoltage" AndAlso cbx.SelectedValue.ToString = "5" Then
                Return AppendFilter(strFilter, "(" & strColumnName & " Like '%|" & cbx.SelectedValue.ToString & "|%' OR " & strColumnName & " Like '%|4|%' OR " & strColumnName & " Like '%|7|%')")
            ElseIf cbx.Name = "cbxNominalVoltage" AndAlso cbx.SelectedValue.ToString = "1" Then
                Return AppendFilter(strFilter, "(" & strColumnName & " Like '%|" & cbx.SelectedValue.ToString & "|%' OR " & strColumnName & " Like '%|7|%')")
            ElseIf cbx.Name = "cbxControlSignal" AndAlso (cbx.SelectedValue.ToString = "4" Or cbx.SelectedValue.ToString = "5" Or cbx.SelectedValue.ToString = "6" Or cbx.SelectedValue.ToString = "8" Or cbx.SelectedValue.ToString = "16") Then
                Return AppendFilter(strFilter, "(" & strColumnName & " Like '%|" & cbx.SelectedValue.ToString & "|%' OR " & strColumnName & " Like '%|7|%')")
            Else
                Return AppendFilter(strFilter, strColumnName & " LIKE '%|" & cbx.SelectedValue.ToString & "|%'")
            End If

        Else

            ' Aux switch value 2 matches rows with 2 or more, giving "ActuatorAuxSwitches >= 2 ";
            ' every other value must match exactly.
            If cbx.Name = "cbxAuxilliarySwitch" AndAlso cbx.SelectedValue.ToString = "2" Then
                Return AppendFilter(strFilter, strColumnName & " >= " & cbx.SelectedValue.ToString)
            Else
                Return AppendFilter(strFilter, strColumnName & " = " & cbx.SelectedValue.ToString)
            End If

        End If

    End Function

#End Region

#Region "Filter Dropdown Options Using Dictionary"

    ''' <summary>
    ''' Narrows each actuator combo's options against the full table, using GetRetrofitValveFilter
    ''' as the filter source. The if-contains pairs follow the extra matches in GetComboFilter:
    ''' entry 4 lists {3, 5} and entry 7 lists {1, 3, 5} for power source, entry 3 lists {2} for aux
    ''' switches, and entry 7 lists {4, 5, 6, 7} for signal range. The type combo has no extra
    ''' pairs.
    ''' </summary>
    Private Sub FilterValveRetrofitDropDowns()

        Dim tbl As DataTable = ValveRetroDataView.Table
        Dim oComboIf As New DalvirixComboBoxIfContainsList

        oComboIf.Add(New DalvirixComboBoxIfContains(4, New Integer() {3, 5}))
        oComboIf.Add(New DalvirixComboBoxIfContains(7, New Integer() {1, 3, 5}))

        DalvirixComboBox.FilterDropDownTableOnDataTable("ActuatorPowerSourceFlags", cbxNominalVoltage, tbl, AddressOf GetRetrofitValveFilter, oComboIf, Me, "")

        oComboIf = New DalvirixComboBoxIfContainsList
        oComboIf.Add(New DalvirixComboBoxIfContains(3, New Integer() {2}))

        DalvirixComboBox.FilterDropDownTableOnDataTable("ActuatorAuxSwitches", cbxAuxilliarySwitch, tbl, AddressOf GetRetrofitValveFilter, oComboIf, Me, "")

        oComboIf = New DalvirixComboBoxIfContainsList
        oComboIf.Add(New DalvirixComboBoxIfContains(7, New Integer() {4, 5, 6, 7}))

        DalvirixComboBox.FilterDropDownTableOnDataTable("ActuatorSignalRange", cbxControlSignal, tbl, AddressOf GetRetrofitValveFilter, oComboIf, Me, "")

        DalvirixComboBox.FilterDropDownTableOnDataTable("ActuatorDamperPreselect", cbxType, tbl, AddressOf GetRetrofitValveFilter, Nothing, Me, "")

    End Sub

    Public Sub InitializeActuatorFilterDropDowns()

    End Sub

#End Region

    ''' <summary>
    ''' Runs only when all four actuator combos have a selection above index 0. It builds a second
    ''' view on the same table with the grid's filter plus the exact signal clause, and falls back
    ''' to the grid's filter alone when that leaves no rows. After sorting by close-off and part
    ''' number, the first row gives the lowest close-off. Each grid row with that close-off and the
    ''' same part number is painted and selected; if that part number starts with NVF, any NVF row
    ''' containing "-E" with that close-off qualifies too.
    ''' </summary>
    Protected Sub MarkRecommendedRow()

        If cbxAuxilliarySwitch.SelectedIndex <= 0 Or cbxNominalVoltage.SelectedIndex <= 0 Or cbxControlSignal.SelectedIndex <= 0 Or cbxType.SelectedIndex <= 0 Then Exit Sub

        If dgvRetrofit.Rows.Count > 0 Then

            Dim dv As DataView
            dv = New DataView(ValveRetroDataView.Table)
            dv.RowFilter = ValveRetroDataView.RowFilter & " AND ActuatorSignalRange LIKE '%|" & cbxControlSignal.SelectedValue.ToString & "|%'"
            If dv.Count = 0 Then dv.RowFilter = ValveRetroDataView.RowFilter

            dv.Sort = "CloseOffPsi, MfgPartNumber"

            Dim strMfgPartNumber As String
            Dim intCloseOffPsiFirstRow As Integer

            ' A first row always exists here: the fallback filter equals the grid's own filter,
            ' and the grid has at least one row.
            strMfgPartNumber = dv(0)("MfgPartNumber").ToString
            intCloseOffPsiFirstRow = SwDataRow.GetIntegerValue(dv(0).Row, "CloseOffPsi", 0, 0)

            For Each dgvRow As DataGridViewRow In dgvRetrofit.Rows

                Dim dr As DataRow
                Dim strCandidateMfgPartNumber As String
                Dim intCandidateCloseOffPsi As Integer

                'Need to get the real data record in order to get an int, not the
                'string that displays in the grid
                dr = CType(dgvRow.DataBoundItem, DataRowView).Row
                strCandidateMfgPartNumber = SwDataRow.GetStringValue(dr, "MfgPartNumber", "", "")

                'When we find the row that is a match, mark it as selected
                intCandidateCloseOffPsi = SwDataRow.GetIntegerValue(dr, "CloseOffPsi", 0, 0)
                If intCloseOffPsiFirstRow = intCandidateCloseOffPsi AndAlso _
                   (strCandidateMfgPartNumber = strMfgPartNumber OrElse _
                    (strMfgPartNumber.StartsWith("NVF") AndAlso _
                     strCandidateMfgPartNumber.StartsWith("NVF") AndAlso _
                     strCandidateMfgPartNumber.Contains("-E"))) Then
                    For Each c As DataGridViewCell In dgvRow.Cells
                        c.Style.BackColor = Color.LightGreen
                    Next
                    dgvRow.Selected = True
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Returns the text after the first "*", or the input unchanged when there is none; for
    ''' example, "2*ABC" gives "ABC".
    ''' </summary>
    Private Function ParseActuatorQuantityOut(ByVal actuatorSeries As String) As String

        If actuatorSeries.Contains("*") Then
            Dim starPos As Integer = actuatorSeries.IndexOf("*")
            actuatorSeries = actuatorSeries.Substring(starPos + 1)
            Return actuatorSeries
        Else
            Return actuatorSeries
        End If

    End Function

    ''' <summary>
    ''' Skips a filter identical to the last one applied. Otherwise it sets RowFilter, which the
    ''' bound grid shows at once, and then restores the close-off and part number sort.
    ''' </summary>
    Public Sub SetValveRetroFilter(ByVal strFilter As String)
        If ValveRetroFilter = strFilter Then Exit Sub
        ValveRetroFilter = strFilter
        ValveRetroDataView.RowFilter = strFilter
        ValveRetroDataView.Sort = "CloseOffPsi, MfgPartNumber ASC"
    End Sub

    ''' <summary>
    ''' Add is enabled whenever a row is selected. Linkage-only is enabled only in valve mode, and
    ''' then only if the row's RetrofitAssembly flag is false. In damper mode the remarks box shows
    ''' the row's Comments.
    ''' </summary>
    Private Sub dgvRetrofit_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvRetrofit.SelectionChanged
        btnAddToSchedule.Enabled = (dgvRetrofit.SelectedRows.Count > 0)
        btnAddLinkageOnly.Enabled = dgvRetrofit.SelectedRows.Count > 0 AndAlso Not DamperActuatorPicked
        If DamperActuatorPicked AndAlso dgvRetrofit.SelectedRows.Count > 0 Then
            Dim dr As DataRow = GetSelectedDataRow()
            txtRemarks.Text = SwDataRow.GetStringValue(dr, "Comments", "", "")
        ElseIf Not DamperActuatorPicked AndAlso dgvRetrofit.SelectedRows.Count > 0 Then
            Dim dr As DataRow = GetSelectedDataRow()
            btnAddLinkageOnly.Enabled = Not SwDataRow.GetBooleanValue(dr, "RetrofitAssembly")
        End If
    End Sub

    ''' <summary>
    ''' Sorting by a column header reorders the rows, so the recommended-row highlight is applied
    ''' again.
    ''' </summary>
    Private Sub dgvRetrofit_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvRetrofit.Sorted
        MarkRecommendedRow()
    End Sub

    ''' <summary>
    ''' Changes only the displayed text, never the bound data. The torque column shows force units
    ''' when ActuatorDamperPreselect is 4 and torque units otherwise, with one decimal. Close-off is
    ''' converted to the pressure display unit with no decimals, and the datasheet column shows the
    ''' PDF name taken from the stored link.
    ''' </summary>
    Private Sub dgvRetrofit_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvRetrofit.CellFormatting
        ' A row may still be painted while a new filter rebinds the grid; it has no data then.
        If e.RowIndex < 0 OrElse dgvRetrofit.Rows(e.RowIndex).DataBoundItem Is Nothing Then Exit Sub

        Dim colIndex As Integer = e.ColumnIndex
        If colIndex = dgcRetrofitTorque.Index Then

            Dim dr As DataRow = CType(dgvRetrofit.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            If SwDataRow.GetIntegerValue(dr, "ActuatorDamperPreselect", 0, 0) = 4 Then
                Dim conv As Double = DalvirixGlobals.Current.Units.ConvertForceForDisplay(SwDouble.Parse(e.Value.ToString, 0.0))
                e.Value = conv.ToString("F1") & " " & DalvirixGlobals.Current.Units.Force.GetDisplayUnits
            Else
                Dim conv As Double = DalvirixGlobals.Current.Units.ConvertTorqueForDisplay(SwDouble.Parse(e.Value.ToString, 0.0))
                e.Value = conv.ToString("F1") & " " & DalvirixGlobals.Current.Units.Torque.GetDisplayUnits
            End If

        ElseIf colIndex = dgcRetrofitCloseOffPressure.Index Then

            Dim conv As Double = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDouble.Parse(e.Value.ToString, 0.0))
            e.Value = conv.ToString("F0") & " " & DalvirixGlobals.Current.Units.Pressure.DisplayUnit.ToString

        ElseIf colIndex = dgcRetrofitDatasheet.Index Then

            e.Value = PdfFileList.PdfNameFromLink(e.Value.ToString)

        End If

    End Sub

    ''' <summary>
    ''' A double-click on a data row does the same as the add button; header double-clicks are
    ''' ignored.
    ''' </summary>
    Private Sub dgvRetrofit_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRetrofit.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        btnAddToSchedule_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Runs after each rebinding, including filter changes, and paints the quantity cell gold when
    ''' a row needs more than one actuator.
    ''' </summary>
    Private Sub dgvRetrofit_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvRetrofit.DataBindingComplete
        For Each row As DataGridViewRow In dgvRetrofit.Rows
            Dim dr As DataRow = SwDataGridView.GetDataRow(row)
            If SwDataRow.GetIntegerValue(dr, "ActuatorQty", 0, 0) > 1 Then
                row.Cells(dgcRetrofitActQty.Name).Style.BackColor = Color.Gold
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Switches the host to the damper actuator sizing module; the link is visible only in damper
    ''' mode.
    ''' </summary>
    Private Sub lnkDamperSizing_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ValveSizer.SetPartSelectionModule(DalvirixPartSelectionType.DamperActuator)
    End Sub

    ''' <summary>
    ''' The parent form must implement IValveSizerForm for the switch to quick quote; Load shows
    ''' this button only in the AM region.
    ''' </summary>
    Private Sub btnQuickQuote_Click(sender As System.Object, e As System.EventArgs) Handles btnQuickQuote.Click
        Dim form As IValveSizerForm = CType(ParentForm, IValveSizerForm)
        form.SetPartSelectionModule(DalvirixPartSelectionType.QuickQuote)
    End Sub

    Private Sub btnClearAll_Click(sender As System.Object, e As System.EventArgs) Handles btnClearAll.Click

        'First, we ignore the id of the radio button controls as a loop through
        'all parent controls, and see if the control is a table layout panel, 
        'and if so, if it is a radio button we manually set it to unchecked     
        For Each con As Control In grpDamperActuatorRetrofitTypes.Controls
            ' Only radio buttons inside a TableLayoutPanel that is a direct child of the group are
            ' reached. Unchecking them does nothing in chk_Checked because of its Checked guard,
            ' so the combos and the mode flag keep their values.
            If TypeOf con Is TableLayoutPanel Then
                For Each tblcon As Control In con.Controls
                    If TypeOf tblcon Is RadioButton Then
                        Dim rdo As RadioButton = CType(tblcon, RadioButton)
                        rdo.Checked = False
                    End If
                Next
            End If
        Next

        grpDamperActuatorApplication.Enabled = False
        lblRetrofitNominalVoltage.Enabled = False
        lblRetrofitAuxilliarySwitch.Enabled = False
        lblRetrofitControlSignal.Enabled = False
        lblRetrofitType.Enabled = False
        cbxNominalVoltage.Enabled = False
        cbxAuxilliarySwitch.Enabled = False
        cbxControlSignal.Enabled = False
        cbxType.Enabled = False
        btnClearActuatorSelection.Enabled = False
        dgvRetrofit.Enabled = False
        grpValveRetrofitApplication.Enabled = False

    End Sub

    Private Sub btnClearValveApplication_Click(sender As Object, e As EventArgs) Handles btnClearValveApplication.Click
        ' Only direct children of the group are cleared. Setting a combo to -1 can raise its
        ' cascade handler, which then clears the levels below it.
        For Each con As Control In grpValveRetrofitApplication.Controls
            If TypeOf con Is ComboBox Then
                Dim cob As ComboBox = TryCast(con, ComboBox)
                If cob IsNot Nothing Then cob.SelectedIndex = -1
            End If
            If TypeOf con Is TextBox Then
                Dim tbx As TextBox = TryCast(con, TextBox)
                If tbx IsNot Nothing Then tbx.Text = String.Empty
            End If
        Next
    End Sub

    Private Sub btnClearActuatorSelection_Click(sender As Object, e As EventArgs) Handles btnClearActuatorSelection.Click
        ' Resets each actuator filter combo in the group; each change goes to FilterRetroGrid
        ' through the combo's handler.
        For Each con As Control In grpValveAccessoryAndLinkageSelection.Controls
            If TypeOf con Is ComboBox Then
                Dim cob As ComboBox = TryCast(con, ComboBox)
                If cob IsNot Nothing Then
                    cob.SelectedIndex = -1
                End If
            End If
        Next
    End Sub

End Class
