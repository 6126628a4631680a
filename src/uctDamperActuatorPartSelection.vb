' Sizes a damper actuator. The damper's shape, dimensions and airflow give an area and a required
' torque, or a force for linear actuators. That value sets ConfiguredQty on every actuator row, so
' the grid can hide actuators that cannot do the job. Text boxes hold most of the state: setters
' write display-unit text, getters parse it back into internal units, and TextChanged/Leave
' handlers chain area to torque to force to quantities to the grid filter. Category checkboxes and
' actuator drop-downs build one DataView RowFilter, after which each drop-down is narrowed to the
' values still present; IgnoreFilter suspends filtering during bulk changes. InitializeOnLoad must
' run before anything else; schedule rows can be loaded back into the form or added from the
' selected grid row.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.ComponentModel
Imports Aldenor.Types
Imports Aldenor.Data
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Windows.Forms

''' <summary>
''' This usercontrol is used to display the damper actuator selection details.
''' </summary>
''' <remarks></remarks>
Partial Public Class uctDamperActuatorPartSelection

    Private mvarBladeType As String
    Private mvarDamperActuatorDataView As DataView
    ''' <summary>
    ''' Torque per unit of damper area used by CalculateTorque1: a blade-type constant, 10 for round
    ''' dampers, or the manufacturer's rating.
    ''' </summary>
    Private mvarDamperRatedTorque As Double
    Private mvarPreselectCount As Integer
    Private mvarSkipCFMClear As Boolean
    Private mvarSkipFPMClear As Boolean
    ''' <summary>
    ''' Area times rated torque before the velocity factor, kept in a field rather than a text box,
    ''' unlike Torque2.
    ''' </summary>
    Private mvarTorque1 As Double
    ''' <summary>
    ''' Rows of ActuatorDamperTorqueChart, filled by LoadTorqueChartTable and queried per product
    ''' line in SetActuatorQuantities to get multi-unit quantities.
    ''' </summary>
    Private mvarTorqueChartTable As New DataTable
    ''' <summary>
    ''' 1.0, 1.5 or 2.0 from the checked FPM level radio; CalculateTorque2 multiplies Torque1 by it.
    ''' </summary>
    Private mvarVelocityFactor As Double
    ''' <summary>
    ''' While True, FilterDamperActuatorGrid returns at once, so bulk changes to checkboxes and
    ''' combos in ResetUI and FilterDamperDropDowns do not each rebuild the filter.
    ''' </summary>
    Private mvarIgnoreFilter As Boolean

    ''' <summary>
    ''' Names of category checkboxes; the digit after optBodyStyle is the ActuatorDamperPreselect
    ''' value, so LINEAR matches rows with preselect 4.
    ''' </summary>
    Protected Const EFS As String = "optBodyStyle1"
    Protected Const LINEAR As String = "optBodyStyle4"
    Protected Const FIRE_SMOKE As String = "optBodyStyle5"

    Private mvarCurrentFilteredLookUpTable As LookUpTable

#Region "Properties and enumerated types"

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property RequiredForce() As Double
        Get
            ' Like the other text-backed properties, the getter parses the box (0.0 when the text
            ' is not a number) and converts to internal units, while the setter writes the given
            ' value unconverted with two decimals, so a value set here reads back as if it had
            ' been in display units.
            Return DalvirixGlobals.Current.Units.ConvertForceForInternal(SwDouble.Parse(txtRequiredForce.Text, 0.0, False))
        End Get
        Set(ByVal Value As Double)
            txtRequiredForce.Text = Value.ToString("F2")
        End Set
    End Property


    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private ReadOnly Property CFM() As Double
        Get
            ' Read-only because this box is typed by the user or written by CalculateCfmFromFpm;
            ' the parsed display value is converted to internal flow units.
            Return DalvirixGlobals.Current.Units.ConvertFlowAirForInternal(SwDouble.Parse(txtAirFlowCFM.Text, 0.0, False))
        End Get
    End Property


    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property CrankArmLength() As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertSizeForInternal(SwDouble.Parse(txtCrankArmLength.Text, 0.0, False))
        End Get
        Set(ByVal Value As Double)
            txtCrankArmLength.Text = Value.ToString("F2")
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property DamperActuatorDataView() As DataView
        Get
            Return mvarDamperActuatorDataView
        End Get
        Set(ByVal value As DataView)
            mvarDamperActuatorDataView = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property DamperArea() As Double
        Get
            ' CalculateArea passes a display-unit area to this setter; writing it changes
            ' txtCalculatedArea and so fires txtCalculatedArea_TextChanged, which recalculates
            ' torque.
            Return DalvirixGlobals.Current.Units.ConvertAreaForInternal(SwDouble.Parse(txtCalculatedArea.Text, 0.0, False))
        End Get
        Set(ByVal Value As Double)
            txtCalculatedArea.Text = Value.ToString("F2")
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property DamperDiameter() As Double
        Get
            ' The dimension boxes go through ParseTextBox before conversion, and their setters
            ' keep one decimal.
            Return DalvirixGlobals.Current.Units.ConvertSizeForInternal(ParseTextBox(txtDamperDiameter))
        End Get
        Set(ByVal Value As Double)
            txtDamperDiameter.Text = Value.ToString("F1")
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property DamperHeight() As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertSizeForInternal(ParseTextBox(txtDamperHeight))
        End Get
        Set(ByVal Value As Double)
            txtDamperHeight.Text = Value.ToString("F1")
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property DamperWidth() As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertSizeForInternal(ParseTextBox(txtDamperWidth))
        End Get
        Set(ByVal Value As Double)
            txtDamperWidth.Text = Value.ToString("F1")
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property DamperRatedTorque() As Double
        Get
            Return mvarDamperRatedTorque
        End Get
        Set(value As Double)
            mvarDamperRatedTorque = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private ReadOnly Property FPM() As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertVelocityAirForInternal(SwDouble.Parse(txtAirFlowFPM.Text, 0.0, False))
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property PreselectCount() As Integer
        Get
            Return mvarPreselectCount
        End Get
        Set(value As Integer)
            mvarPreselectCount = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property SkipCFMClear() As Boolean
        Get
            Return mvarSkipCFMClear
        End Get
        Set(value As Boolean)
            mvarSkipCFMClear = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property SkipFPMClear() As Boolean
        Get
            Return mvarSkipFPMClear
        End Get
        Set(value As Boolean)
            mvarSkipFPMClear = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property Torque1() As Double
        Get
            Return mvarTorque1
        End Get
        Set(value As Double)
            mvarTorque1 = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property Torque2() As Double
        Get
            ' Required torque including the velocity factor, held only in
            ' txtCalculatedRequiredTorque; setting it fires that box's TextChanged, which
            ' recomputes force or quantities and may re-filter the grid.
            Return DalvirixGlobals.Current.Units.ConvertTorqueForInternal(SwDouble.Parse(txtCalculatedRequiredTorque.Text, 0.0, False))
        End Get
        Set(ByVal Value As Double)
            txtCalculatedRequiredTorque.Text = Value.ToString("F2")
        End Set
    End Property

    Private Property TorqueChartTable() As DataTable
        Get
            Return mvarTorqueChartTable
        End Get
        Set(value As DataTable)
            mvarTorqueChartTable = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property VelocityFactor() As Double
        Get
            Return mvarVelocityFactor
        End Get
        Set(value As Double)
            mvarVelocityFactor = value
        End Set
    End Property

    Public Property IgnoreFilter() As Boolean
        Get
            Return mvarIgnoreFilter
        End Get
        Set(value As Boolean)
            mvarIgnoreFilter = value
        End Set
    End Property

    ''' <summary>
    ''' Convert key up event to move to next control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctl_KeyUp(sender As Object, e As KeyEventArgs)
        ' Enter moves focus to the next tab stop inside the application parameters group,
        ' searching nested controls and wrapping past the last one; other keys are ignored.
        Dim ctl As Control = CType(sender, Control)
        Select Case e.KeyValue
            Case Keys.Enter
                Me.grpDamperApplicationParameters.SelectNextControl(ctl, True, True, True, True)
        End Select
    End Sub

#End Region

    Private Sub uctDamperActuatorPartSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skipped in the designer because InitializeOnLoad reads actuator data and global
        ' settings.
        If Me.DesignMode Then Exit Sub
        InitializeOnLoad()
    End Sub

    Private Sub FilterDropDownsOnDataTable(cbx As ComboBox, strEnumeration As String, boolIsDependent As Boolean)

        If boolIsDependent Then
            ' A dependent list takes only the rows the view currently shows, since ToTable copies
            ' visible rows; otherwise the whole underlying table is used regardless of the view's
            ' filter.
            FilterDropDowns(cbx, strEnumeration, DamperActuatorDataView.ToTable, strEnumeration, Nothing)
        Else
            FilterDropDowns(cbx, strEnumeration, DamperActuatorDataView.Table, strEnumeration, Nothing)
        End If

    End Sub


    Private Function LoadTorqueChartTable() As String
        ' Every chart row is read in one query; the error text that ExecuteDataTable reports is
        ' returned as is.
        Dim strSelectCommand As String = "SELECT * FROM ActuatorDamperTorqueChart"
        Dim errorMessage As String = String.Empty

        TorqueChartTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable _
            (strSelectCommand, "ActuatorDamperTorqueChart", errorMessage)

        Return errorMessage

    End Function

    Public Sub InitializeDamperActuatorPreselection()

        ' Existing category controls are removed before the categories are built again.
        grpDamperActuatorTypes.Controls.Clear()
        Dim path As String = DalvirixGlobals.Current.ApplicationPath(True) + "Resources\"

        ' EU and AP read resources from their own subfolder; any other region uses the Resources
        ' folder itself.
        Select Case DalvirixGlobals.Current.Region
            Case DalvirixRegion.EU
                path += "EU\"
            Case DalvirixRegion.AP
                path += "AP\"
        End Select

        ' use the lookup dictionary to get the lookup table, so language is supported
        Dim table As LookUpTable = LookUpTableDictionary.FindLookUpTable("ActuatorDamperPreselect", DalvirixGlobals.Current.Region)
        ' chk_Checked is passed as the handler for the categories; GetBodyStyleCheckBoxes later
        ' finds their checkboxes inside TableLayoutPanels of this group.
        InitializePreselectionCategories(grpDamperActuatorTypes, path, table, AddressOf chk_Checked)

    End Sub

    ''' <summary>
    ''' A preselect category was checked or unchecked. Linear actuators are sized by force, so the
    ''' crank arm, force and stroke inputs show only while the linear category is checked; then
    ''' the grid is filtered by the checked categories.
    ''' </summary>
    Private Sub chk_Checked(ByVal sender As Object, ByVal e As EventArgs)
        ' True when the checkbox named optBodyStyle4 (preselect 4) is checked, whatever else is
        ' checked too.
        Dim boolLinear As Boolean = GetBodyStyleCheckBoxes().Exists(Function(chk) chk.Name = LINEAR AndAlso chk.Checked)
        For Each ctl As Control In New Control() {lblCrankArmLength, txtCrankArmLength, lblCrankArmLengthUnits, lblRequiredForce, txtRequiredForce, lblRequiredForceUnits, lblDamperStrokeLength, cbxStrokeLength}
            ctl.Visible = boolLinear
        Next
        ' ResetUI unchecks the categories and filters once at its end.
        If IgnoreFilter Then Exit Sub
        ' For linear, CalculateForce derives the force and itself calls SetActuatorQuantities;
        ' otherwise quantities are recomputed from torque. Either way the grid filter is rebuilt
        ' afterwards.
        If boolLinear Then CalculateForce() Else SetActuatorQuantities()
        FilterDamperActuatorGrid()
    End Sub

    Public Sub InitializeDropDownsAndTextboxes()
        Dim x As SwTextboxWrapper


        'fill in damper type drop down box
        With cbxDamperType.Items
            ' Item order matters: index 0 is read as round and index 1 as rectangular by
            ' cbxActuatorType_SelectedIndexChanged and the load code.
            .Add(DalvirixTextTranslations.GetText("txtDamperRound", ""))
            .Add(DalvirixTextTranslations.GetText("txtDamperRectangular", ""))
        End With


        'Stroke Length needs to be handled differently from other dropdowns.
        'The goal is to allow "in inches" or "in mm" to be displayed in the dropdown component when a Swiss
        'user uses SelectPro.  In the past, cbxStrokeLength was not loading from a datatable like the other
        'dropdowns.  The dropdowns were loaded from enumerations, and could not be translated.
        'So the goal is achieved by creating a LookUpTable prior to 
        'loading the dropdown component
        With cbxStrokeLength.Items
            Dim t As New LookUpTable

            ' The -1 entry gives an empty first row; GetComboFilter treats a selected value of -1
            ' as no filter.
            Dim o As New LookUpValue(-1, String.Empty)
            t.Add(o)
            o = New LookUpValue(1, "4 in")
            t.Add(o)
            o = New LookUpValue(2, "8 in")
            t.Add(o)
            o = New LookUpValue(3, "12 in")
            t.Add(o)

            cbxStrokeLength.DisplayMember = "DisplayText"
            cbxStrokeLength.ValueMember = "Value"
            cbxStrokeLength.DataSource = t
            cbxStrokeLength.SelectedIndex = 0
            ' The name doubles as the column name: GetDamperActuatorFilter and
            ' GetDataTableForFilteredLookUpTable compare combo names with filter fields, so
            ' renaming a combo changes which condition it skips.
            cbxStrokeLength.Name = "ActuatorRotationStroke"
            AddHandler cbxStrokeLength.SelectedIndexChanged, AddressOf Me.cbxFilter_SelectedIndexChanged

        End With

        ' Each call renames the combo to its column, fills it from the region's lookup table, and
        ' hooks cbxFilter_SelectedIndexChanged so any pick re-filters the grid.
        LoadDropDownFromEnumeration(cbxActuatorAuxiliarySwitch, "ActuatorAuxSwitches")
        LoadDropDownFromEnumeration(cbxConnection, "ActuatorConnection")
        LoadDropDownFromEnumeration(cbxNEMARating, "ActuatorNEMARating")
        LoadDropDownFromEnumeration(cbxControlSignal, "ActuatorSignalRange")
        LoadDropDownFromEnumeration(cbxNominalVoltage, "ActuatorPowerSourceFlags")
        LoadDropDownFromEnumeration(cbxRunTime, "ActuatorRunTime")


        ' These two are not dependent, so they are narrowed against every row of the actuator
        ' table; DamperActuatorDataView must already be loaded.
        FilterDropDownsOnDataTable(cbxNominalVoltage, "ActuatorPowerSourceFlags", False)
        FilterDropDownsOnDataTable(cbxControlSignal, "ActuatorSignalRange", False)

        ' add event handler
        AddHandler cbxDamperType.SelectedIndexChanged, AddressOf Me.cbxActuatorType_SelectedIndexChanged
        AddHandler cbxDamperBladeType.SelectedIndexChanged, AddressOf Me.cbxDamperBladeType_SelectedIndexChanged

        x = New SwTextboxWrapper(Me.txtAirFlowCFM, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        x = New SwTextboxWrapper(Me.txtAirFlowFPM, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        x = New SwTextboxWrapper(Me.txtCalculatedRequiredTorque, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        x = New SwTextboxWrapper(Me.txtDamperDiameter, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        x = New SwTextboxWrapper(Me.txtDamperHeight, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        x = New SwTextboxWrapper(Me.txtDamperWidth, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        x = New SwTextboxWrapper(Me.txtManufacturersTorqueRating, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        x = New SwTextboxWrapper(Me.txtCalculatedArea, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        x = New SwTextboxWrapper(Me.txtCalculatedRequiredTorque, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        x = New SwTextboxWrapper(Me.txtCrankArmLength, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        x = New SwTextboxWrapper(Me.txtRequiredForce, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)

        ' add keyup event to allow next control selection
        For Each ctl As Control In grpDamperApplicationParameters.Controls
            ' Only direct children of the group get the handler; controls inside nested containers
            ' do not.
            If ctl.CanSelect Then
                AddHandler ctl.KeyUp, AddressOf Me.ctl_KeyUp
            End If
        Next

    End Sub

    Private Sub InitializeOnLoad()
        ' The view is loaded first because the grid binding here and FilterDropDownsOnDataTable in
        ' InitializeDropDownsAndTextboxes both read it.
        DamperActuatorDataView = ActuatorTable.LoadDamperActuators()

        ValveSizer.FormatDataGridView(Me.dgvActuators)
        dgvActuators.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        ' The first column keeps a fixed 100 pixel width while the rest size to their displayed
        ' cells.
        Me.dgvActuators.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvActuators.Columns(0).Width = 100

        dgvActuators.DataSource = DamperActuatorDataView

        Me.dgcDamperDatasheet.DefaultCellStyle.ForeColor = System.Drawing.Color.Blue
        Me.dgcDamperDatasheet.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Blue
        Me.dgcDamperDatasheet.DefaultCellStyle.Font = New Font(dgvActuators.DefaultCellStyle.Font, FontStyle.Underline)

        ' The jackshaft option is shown only in developer mode.
        If Not DalvirixGlobals.Current.DeveloperMode Then chkJackshaft.Visible = False

        InitializeDropDownsAndTextboxes()

        InitializeDamperActuatorPreselection()

        ' The chart must be loaded before ResetUI: resetting writes Torque2, whose TextChanged
        ' handler runs SetActuatorQuantities, which queries TorqueChartTable.
        LoadTorqueChartTable()

        ResetUI()

        ' Rectangular is the default damper type.
        cbxDamperType.SelectedIndex = 1

        SetUnitsText()
    End Sub

    Private Sub LoadDropDownFromEnumeration(cbx As ComboBox, strColumName As String)
        cbx.Name = strColumName
        Dim lkp As LookUpTable = LookUpTableDictionary.FindLookUpTable(strColumName, DalvirixGlobals.Current.Region)
        LoadDropDownFromLookUpTable(cbx, lkp)
        AddHandler cbx.SelectedIndexChanged, AddressOf Me.cbxFilter_SelectedIndexChanged
    End Sub

    Private Sub ResetCalcProperties()
        ' Torque2, DamperArea and RequiredForce are text-backed, so zeroing them rewrites their
        ' boxes and fires their TextChanged handlers, which recalculate torque and quantities in
        ' turn.
        Torque1 = 0.0
        Torque2 = 0.0
        DamperArea = 0.0
        DamperRatedTorque = 0.0
        VelocityFactor = 0.0
        RequiredForce = 0.0
    End Sub

    Public Sub ResetUI()

        ' While suspended, chk_Checked still toggles the linear inputs but skips calculation, and
        ' the combo handlers skip filtering.
        IgnoreFilter = True
        ' uncheck all checkboxes
        For Each chk As CheckBox In GetBodyStyleCheckBoxes()
            chk.Checked = False
        Next

        ' clear application parameters
        ClearApplicationParameters()

        ' actuator choices
        cbxNominalVoltage.SelectedIndex = -1
        cbxConnection.SelectedIndex = -1
        cbxActuatorAuxiliarySwitch.SelectedIndex = -1
        cbxControlSignal.SelectedIndex = -1
        cbxStrokeLength.SelectedIndex = -1
        cbxNEMARating.SelectedIndex = -1
        cbxRunTime.SelectedIndex = -1

        ' clear calcuations
        ResetCalcProperties()

        IgnoreFilter = False

        ' The filter call is guarded for when the view has not been loaded yet.
        If DamperActuatorDataView IsNot Nothing Then
            ' clear filter
            FilterDamperActuatorGrid()

        End If

    End Sub

    Private Sub ClearApplicationParameters()

        ' The guard avoids an out-of-range index before InitializeDropDownsAndTextboxes has added
        ' the two damper types.
        If cbxDamperType.Items.Count > 0 Then
            cbxDamperType.SelectedIndex = 1
        End If

        txtDamperHeight.Text = "0"
        txtDamperWidth.Text = "0"
        txtDamperDiameter.Text = "0"
        txtCalculatedArea.Text = "0.00"
        txtCrankArmLength.Text = "0"
        cbxDamperBladeType.SelectedIndex = -1
        txtAirFlowCFM.Text = "0"
        txtAirFlowFPM.Text = "0"
        txtManufacturersTorqueRating.Text = "0"
        txtCalculatedRequiredTorque.Text = "0"
        txtRequiredForce.Text = "0"

        ' Checking level 0 fires radFPMLevel0_Clicked when it was not already checked, which
        ' reloads the blade type list for that level.
        radFpmLevel0.Checked = True
        chkJackshaft.Checked = False
    End Sub

    ''' <summary>
    ''' reset the ui to display units
    ''' </summary>
    ''' <remarks>
    ''' This method will be called when the units changed.
    ''' </remarks>
    Public Overrides Sub UnitsChanged()

        ' Every input is reset, since text typed in the old units would be converted with the new
        ' ones by the property getters.
        ClearFormFilters()

        ' display units
        SetUnitsText()
    End Sub

    ''' <summary>
    ''' translate and set (in case of metric units change)
    ''' </summary>
    ''' <remarks>
    ''' For AsiaPacific, change text depending on metric/imperial unit system
    ''' </remarks>
    Private Sub SetUnitsText()

        lblDamperDiameterUnits.Text = DalvirixGlobals.Current.Units.Size.DisplayUnit.ToString
        lblDamperHeightUnits.Text = lblDamperDiameterUnits.Text
        lblDamperWidthUnits.Text = lblDamperDiameterUnits.Text
        lblCalculatedAreaUnit.Text = DalvirixGlobals.Current.Units.Area.GetDisplayUnits
        lblAirFlowCFMUnits.Text = DalvirixGlobals.Current.Units.FlowAir.GetDisplayUnits
        lblAirFlowFPMUnits.Text = DalvirixGlobals.Current.Units.VelocityAir.GetDisplayUnits
        lblTorqueUnits.Text = DalvirixGlobals.Current.Units.Torque.GetDisplayUnits

        ' FPM levels are different for AsiaPacific unit systems
        If DalvirixGlobals.Current.AmUnitType = DalvirixAmUnitType.Metric Then
            ' Metric labels are the FPM bands at 0.00508 m/s per FPM: 1000 gives 5.08, 2500 gives
            ' 12.7 and 3500 gives 17.78.
            radFpmLevel0.Text = "< 5.08 m/s"
            radFpmLevel1.Text = "5.08 - 12.7 m/s"
            radFpmLevel2.Text = "12.7 - 17.78 m/s"
        Else
            radFpmLevel0.Text = "< 1000 FPM"
            radFpmLevel1.Text = "1000 - 2500 FPM"
            radFpmLevel2.Text = "2500 - 3500 FPM"
        End If

    End Sub

    ''' <summary>
    ''' populate form with data from schedule row despite what filters are selected and filter grid accordingly
    ''' </summary>
    ''' <remarks>
    ''' This method will be called when the edit pencil in the schedule is selected.
    ''' </remarks>
    Public Overrides Sub EditScheduleRow(sRow As ScheduleRow)

        If sRow.IsLaActuatorPart Then Exit Sub ' Future: handle link actuators
        ' clear user control
        ResetUI()

        ' A jackshaft row checks chkJackshaft, which swaps the torque column to JackshaftTorque
        ' and recomputes quantities.
        If sRow.JackshaftConfiguration <> DamperJackshaft.Configuration.None Then
            chkJackshaft.Checked = True
            If sRow.JackshaftConfiguration = DamperJackshaft.Configuration.JackshaftOnly Then
                ' Do not populate inputs on edit for jackshaft only.
                Exit Sub
            End If
        End If

        ' Values come from the schedule row in internal units and are converted for display before
        ' they are written to the boxes.
        Dim CFMValue As Double = SwDataRow.GetDoubleValue(sRow.Row, "CFM", 0.0, 0.0)
        Dim FPMValue As Double = SwDataRow.GetDoubleValue(sRow.Row, "FPM", 0.0, 0.0)

        Dim preselect As String = SwDataRow.GetStringValue(sRow.ActuatorRow, "ActuatorDamperPreselect", "", "")

        'checkboxes available for preselection
        'Checkbox names must be "optBodyStyleX" so that X can be extracted and compared against the ActuatorDamperPreselect values
        For Each chk As CheckBox In GetBodyStyleCheckBoxes()
            ' Only the checkbox whose name ends with the saved preselect value is checked;
            ' IgnoreFilter is False after ResetUI, so chk_Checked also recalculates and filters
            ' here.
            If chk.Name = "optBodyStyle" & preselect Then
                chk.Checked = True
                Exit For
            End If
        Next

        ' application parameters
        MatchTextToComboItem(Me.cbxDamperType, SwDataRow.GetStringValue(sRow.Row, "DamperType", "", ""))

        ' Triggers cbxActuatorType_SelectedIndexChanged: Hides and shows appropriate damper fields
        Me.cbxActuatorType_SelectedIndexChanged(cbxDamperType, New EventArgs)

        ' Dimensions must be written after the damper type handler, which zeroes them.
        txtDamperDiameter.Text = DalvirixGlobals.Current.Units.ConvertSizeForDisplay(
        SwDataRow.GetDoubleValue(sRow.Row, "Diameter", 0.0, 0.0)).ToString("F1")

        txtDamperHeight.Text = DalvirixGlobals.Current.Units.ConvertSizeForDisplay(
        SwDataRow.GetDoubleValue(sRow.Row, "Height", 0.0, 0.0)).ToString("F1")

        txtDamperWidth.Text = DalvirixGlobals.Current.Units.ConvertSizeForDisplay(
        SwDataRow.GetDoubleValue(sRow.Row, "Width", 0.0, 0.0)).ToString("F1")

        txtCrankArmLength.Text = DalvirixGlobals.Current.Units.ConvertSizeForDisplay(
        SwDataRow.GetDoubleValue(sRow.Row, "CrankArmLength", 0.0, 0.0)).ToString("F1")

        ' The saved area is written directly, and its TextChanged recalculates torque from it.
        txtCalculatedArea.Text = DalvirixGlobals.Current.Units.ConvertAreaForDisplay(
        SwDataRow.GetDoubleValue(sRow.Row, "ActuatorDamperArea", 0.0, 0.0)).ToString("F2")

        ' The FPM level is set before airflow and blade type, because its handler reloads the
        ' blade list and may zero the airflow boxes.
        Select Case SwDataRow.GetIntegerValue(sRow.Row, "FpmLevel", 0, 0)
            Case 0 : radFpmLevel0.Checked = True
            Case 1 : radFpmLevel1.Checked = True
            Case 2 : radFpmLevel2.Checked = True
            Case Else
        End Select

        If CFMValue > 0 Then
            ' update FPM from the saved CFM: will update Blade Type
            txtAirFlowCFM.Text = DalvirixGlobals.Current.Units.ConvertFlowAirForDisplay(CFMValue).ToString
            txtAirFlowFPM_Exit(txtAirFlowCFM, Nothing)

        ElseIf FPMValue > 0 Then
            ' update CFM from the saved FPM: will update Blade Type
            txtAirFlowFPM.Text = DalvirixGlobals.Current.Units.ConvertVelocityAirForDisplay(FPMValue).ToString
            txtAirFlowFPM_Exit(txtAirFlowFPM, Nothing)
        End If

        ' Blade type is matched against the list loaded for the restored level; the handler is
        ' then called directly so torque is recalculated even if the index did not change.
        MatchTextToComboItem(cbxDamperBladeType, SwDataRow.GetStringValue(sRow.Row, "BladeType", "", ""))
        Me.cbxDamperBladeType_SelectedIndexChanged(Me.cbxDamperBladeType, New EventArgs)

        ' Written after the blade handler, which clears this box unless blade entry 4 is selected.
        txtManufacturersTorqueRating.Text = SwDataRow.GetDoubleValue(sRow.Row, "MfrTorqueRating", 0.0, 0.0).ToString


        ' actuator parameters 
        FilterDropDownOnRow(sRow.ActuatorRow, "ActuatorPowerSourceFlags", cbxNominalVoltage)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxConnection.Name, cbxConnection)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxStrokeLength.Name, cbxStrokeLength)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxActuatorAuxiliarySwitch.Name, cbxActuatorAuxiliarySwitch)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxControlSignal.Name, cbxControlSignal)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxNEMARating.Name, cbxNEMARating)

        'Actuator run time is handled with Case values instead of checkboxes or DB values for run time
        Dim runningTime As Integer = SwDataRow.GetIntegerValue(sRow.ActuatorRow, "ActuatorRunningTime", 0, 0)
        ' Running time in seconds is mapped to its band first, because the combo items are
        ' LookUpValue bands rather than seconds.
        Dim Value As Integer = GetActuatorRunTimeValue(runningTime)

        ' this requires a lookup table
        For Each lkp As LookUpValue In cbxRunTime.Items

            ' There is no Exit For: every item is compared, and the last match stays selected.
            If lkp.Value = Value Then
                cbxRunTime.SelectedItem = lkp
            End If

        Next

        ' select actuator if part is known
        SelectActuator(sRow.ActuatorMfgPartNumber)
        ' Update is enabled only while a schedule row is being edited; CancelEditScheduleRow and
        ' adding a new row turn it off.
        btnDamperUpdateSchedule.Enabled = True

    End Sub

    ''' <summary>
    ''' Exact, case-sensitive text match; with no match the current selection is left as is. Items
    ''' are read as String, so this fits only combos filled with plain strings, such as the damper
    ''' and blade type lists.
    ''' </summary>
    Private Sub MatchTextToComboItem(thisCombo As ComboBox, thisValue As String)
        Dim i As Integer = 0
        Dim itemText As String

        For Each item As String In thisCombo.Items
            itemText = item
            If thisValue = itemText Then
                thisCombo.SelectedIndex = i
                Exit For
            End If

            i = i + 1
        Next

    End Sub

    Public Overrides Sub CancelEditScheduleRow()
        btnDamperUpdateSchedule.Enabled = False
    End Sub

    Public Overrides Sub ClearFormFilters()

        ' ResetUI clears the inputs and the filter, and the grid is then rebound to the shared
        ' view.
        ResetUI()

        ' set grid to master view
        Me.dgvActuators.DataSource = Me.DamperActuatorDataView

    End Sub

    Private Sub lnkFormulas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDamperFormulas.LinkClicked
        Using thisForm As New frmFormulasDialog
            thisForm.Initialize()
            thisForm.ShowDialog()
        End Using
    End Sub

    Private Sub lnkRecommendations_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDamperRecommendations.LinkClicked
        Using thisForm As New frmRecommendationsDialog
            thisForm.ShowDialog()
        End Using
    End Sub

    Private Sub lnkTorque_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDamperTorque.LinkClicked
        Using thisForm As New frmTorqueLoadingDialog
            thisForm.Initialize()
            thisForm.ShowDialog()
        End Using

    End Sub

    Private Sub radFPMLevel0_Clicked(sender As Object, e As EventArgs) Handles radFpmLevel0.CheckedChanged
        ' CheckedChanged fires both for the radio being checked and for the one being unchecked;
        ' only the newly checked one acts.
        If radFpmLevel0.Checked Then

            FpmLevelChanged(0)

        End If
    End Sub

    Private Sub radFPMLevel1_Clicked(sender As Object, e As EventArgs) Handles radFpmLevel1.CheckedChanged
        If radFpmLevel1.Checked Then

            FpmLevelChanged(1)

        End If
    End Sub

    Private Sub radFPMLevel2_Clicked(sender As Object, e As EventArgs) Handles radFpmLevel2.CheckedChanged
        If radFpmLevel2.Checked Then

            FpmLevelChanged(2)

        End If
    End Sub

    Private Sub FpmLevelChanged(intFpmLevel As Integer)

        ' store the blade type if any
        Dim currentBladeType As Integer = Me.cbxDamperBladeType.SelectedIndex
        ' The blade index and manufacturer rating are saved first: refilling the list sets the
        ' index to -1, and cbxDamperBladeType_SelectedIndexChanged then clears the rating box.
        Dim manufacturersTorqueRating As Double = SwDouble.Parse(Me.txtManufacturersTorqueRating.Text, 0.0, False)

        FillDamperBladeTypeCombo(intFpmLevel)

        ' Every level list has the same five entries in the same order, so the saved index picks
        ' the same blade kind at the new level; index 4 is the manufacturer's specification.
        If currentBladeType >= 0 Then
            ' restore blade type
            Me.cbxDamperBladeType.SelectedIndex = currentBladeType
            If currentBladeType = 4 Then
                ' restore torque value
                Me.txtManufacturersTorqueRating.Text = manufacturersTorqueRating.ToString
            End If
        End If

        ' if level is higher, warn and recalculate
        If intFpmLevel > 0 AndAlso Not DalvirixIgnoredSettings.IgnoreFpmLevelChanged Then

            ' The warning is shown for levels 1 and 2 until the user ticks the ignore box, whose
            ' state is saved in DalvirixIgnoredSettings.
            Using thisForm As New frmMessageWithIgnore
                thisForm.Message = DalvirixTextTranslations.GetText("lblTorqueValueChanged", "")
                thisForm.ShowCancel = False
                Dim result As DialogResult = thisForm.ShowDialog

                DalvirixIgnoredSettings.IgnoreFpmLevelChanged = thisForm.chkConfirmAsk.Checked
            End Using

        End If

        ' if CFM or FPM is set, clear them, but only if the value changed
        If intFpmLevel <> GetEnteredFPMLevel() Then
            Me.txtAirFlowCFM.Text = "0"
            Me.txtAirFlowFPM.Text = "0"
        End If

        ' Torque is recalculated last so the velocity factor of the newly checked radio is
        ' applied.
        CalculateTorque()

    End Sub

    Private Sub FillDamperBladeTypeCombo(FpmLevel As Integer)

        With Me.cbxDamperBladeType.Items
            ' When an entry was selected, clearing the selection before the items raises
            ' SelectedIndexChanged with -1, which hides and empties the manufacturer rating.
            Me.cbxDamperBladeType.SelectedIndex = -1
            .Clear()

            ' Labels show rated torque per area at each level: level 1 is the level 0 figure times
            ' 1.5 and level 2 times 2.0, e.g. 7, 10.5, 14. This matches GetVelocityFactor, because
            ' CalculateTorque1 uses the level 0 figures.
            Select Case FpmLevel
                Case 0
                    .Add("Parallel blade w/seal -- 7 (Typical)")
                    .Add("Parallel blade w/o seals -- 4")
                    .Add("Opposed blade w/ seals -- 5 (Typical)")
                    .Add("Opposed blade w/o seals -- 3")
                    .Add("Manufacturer's specification -- Enter value")

                Case 1
                    .Add("Parallel blade w/seals -- 10.5")
                    .Add("Parallel blade w/o seals -- 6")
                    .Add("Opposed blade w/ seals -- 7.5")
                    .Add("Opposed blade w/o seals -- 4.5")
                    .Add("Manufacturer's specification -- Enter value")

                Case 2
                    .Add("Parallel blade w/seals -- 14")
                    .Add("Parallel blade w/o seals -- 8")
                    .Add("Opposed blade w/ seals -- 10")
                    .Add("Opposed blade w/o seals -- 6")
                    .Add("Manufacturer's specification -- Enter value")

            End Select
        End With


    End Sub

    Private Sub txtAirFlowFPM_Exit(sender As Object, e As EventArgs) Handles txtAirFlowCFM.Leave, txtAirFlowFPM.Leave

        ' use the textbox that was actually modified last
        If sender.Equals(txtAirFlowCFM) Then
            ' The box just left is the source: leaving CFM derives FPM from the area, and leaving
            ' FPM derives CFM.
            CalculateFpmFromCfm()
        Else
            CalculateCfmFromFpm()
        End If

        ' The matching radio is checked. Its level then equals GetEnteredFPMLevel, so
        ' FpmLevelChanged does not zero the boxes just filled. Example: 3000 CFM over an area of 2
        ' gives 1500 FPM, level 1.
        Select Case GetEnteredFPMLevel()
            Case 0 : radFpmLevel0.Checked = True
            Case 1 : radFpmLevel1.Checked = True
            Case 2 : radFpmLevel2.Checked = True
        End Select

    End Sub

    Private Sub txtMfrTorqueRating_TextChanged(sender As Object, e As EventArgs) Handles txtManufacturersTorqueRating.LostFocus
        ' Torque is recalculated only when the box loses focus, not on each keystroke.
        CalculateTorque()
    End Sub

    Private Sub chkJackshaft_CheckedChanged(sender As Object, e As EventArgs) Handles chkJackshaft.CheckedChanged
        ' Jackshaft mode shows and sizes against JackshaftTorque; the filter adds HasJackshaft,
        ' and quantities switch to the jackshaft rules.
        If chkJackshaft.Checked Then
            dgcDamperTorqueForce.DataPropertyName = "JackshaftTorque"
        Else
            dgcDamperTorqueForce.DataPropertyName = "ActuatorTorque"
        End If
        FilterDamperActuatorGrid()
        SetActuatorQuantities()
    End Sub
    ''' <summary>
    ''' Determine if the Round Damper selector has been checked
    ''' Hide damper height and width fields if the the Round Damper selector has been checked
    '''  Hide damper diameter fields if the Round Damper selector has not been checked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbxActuatorType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Index 0 is the round entry, added first in InitializeDropDownsAndTextboxes.
        Dim ControlsForRoundDamper As ComboBox = DirectCast(sender, ComboBox)
        Dim isRoundDamper As Boolean = (ControlsForRoundDamper.SelectedIndex = 0)

        For Each ctl As Control In New Control() {lblDamperDiameter, lblDamperDiameterUnits, txtDamperDiameter}
            ctl.Visible = isRoundDamper
        Next

        For Each ctl As Control In New Control() {lblDamperHeight, lblDamperHeightUnits, txtDamperHeight, lblDamperWidth, txtDamperWidth, lblDamperBladeType, cbxDamperBladeType}
            ctl.Visible = Not isRoundDamper
        Next

        radFpmLevel0.Visible = True
        radFpmLevel1.Visible = True
        radFpmLevel2.Visible = True
        txtAirFlowCFM.Visible = True
        txtAirFlowFPM.Visible = True

        ' The rating box is hidden because the blade type is cleared below; picking blade entry 4
        ' shows it again.
        lblmanufacturerstorqueRatingUnits.Visible = False
        txtManufacturersTorqueRating.Visible = False


        lblAirFlowCFM.Visible = True
        lblAirFlowCFMUnits.Visible = True
        lblAirFlowFPMUnits.Visible = True
        lblAirflowOr.Visible = True

        ' Changing shape clears every dimension and airflow value, and ResetCalcProperties zeroes
        ' area, torque and force through their text boxes.
        txtDamperDiameter.Text = "0"
        txtDamperHeight.Text = "0"
        txtDamperWidth.Text = "0"
        cbxDamperBladeType.SelectedIndex = -1
        txtAirFlowCFM.Text = "0"
        txtAirFlowFPM.Text = "0"
        txtManufacturersTorqueRating.Text = "0"
        txtCalculatedRequiredTorque.Text = "0"
        ResetCalcProperties()

    End Sub

    Private Sub cbxDamperBladeType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ControlsForDamperType As ComboBox = DirectCast(sender, ComboBox)

        ' Index 4 is the last entry, Manufacturer's specification, in each level's list; any other
        ' choice hides and empties the rating, so CalculateTorque1 uses the blade constant.
        If ControlsForDamperType.SelectedIndex = 4 Then
            lblmanufacturerstorqueRatingUnits.Visible = True
            txtManufacturersTorqueRating.Visible = True
        Else
            lblmanufacturerstorqueRatingUnits.Visible = False
            txtManufacturersTorqueRating.Visible = False
            txtManufacturersTorqueRating.Clear()
        End If

        CalculateTorque()

    End Sub

    ''' <summary>
    ''' Returns only checkboxes that sit directly in a TableLayoutPanel child of the category group,
    ''' in control order.
    ''' </summary>
    Private Function GetBodyStyleCheckBoxes() As List(Of CheckBox)
        Dim cbxList As New List(Of CheckBox)
        Dim ctlTable As Control

        For Each ctlTable In Me.grpDamperActuatorTypes.Controls
            If TypeOf ctlTable Is TableLayoutPanel Then
                For Each ctl As Control In ctlTable.Controls
                    If TypeOf ctl Is CheckBox Then
                        Dim cbx As CheckBox = DirectCast(ctl, CheckBox)

                        cbxList.Add(cbx)

                    End If
                Next
            End If

        Next


        Return cbxList
    End Function

    Private Function CheckToChooseAuxSwitch() As Boolean
        Dim intfinalArraySum As Integer = 0
        Dim ctlTable As Control
        PreselectCount = 0

        For Each ctlTable In Me.grpDamperActuatorTypes.Controls
            If TypeOf ctlTable Is TableLayoutPanel Then
                For Each ctl As Control In ctlTable.Controls
                    If TypeOf ctl Is CheckBox Then
                        Dim cbx As CheckBox = DirectCast(ctl, CheckBox)

                        If cbx.Checked Then

                            ' selected; toggle bit 
                            Select Case Convert.ToInt32(cbx.Name.Substring("optBodyStyle".Length))
                                Case 1
                                    intfinalArraySum += 2
                                    PreselectCount += 1
                                Case 2
                                    intfinalArraySum += 4
                                    PreselectCount += 1
                                Case 3
                                    intfinalArraySum += 8
                                    PreselectCount += 1
                                Case 4
                                    intfinalArraySum += 16
                                    PreselectCount += 1
                                Case 5
                                    intfinalArraySum += 32
                                    PreselectCount += 1
                            End Select

                        End If
                    End If
                Next
            End If

        Next

        Return intfinalArraySum = 2 Or intfinalArraySum = 4 Or intfinalArraySum = 32

    End Function

    ''' <summary>
    ''' Nothing is written when CFM or area is zero, which also avoids dividing by zero. Example:
    ''' 3000 over an area of 2 gives 1500, converted for display with one decimal.
    ''' </summary>
    Private Sub CalculateFpmFromCfm()

        Dim CFMValue As Double = Me.CFM

        If CFMValue = 0 OrElse Me.DamperArea = 0 Then Exit Sub

        Dim FPMValue As Double = CFMValue / Me.DamperArea

        txtAirFlowFPM.Text = DalvirixGlobals.Current.Units.ConvertVelocityAirForDisplay(FPMValue).ToString("F1")

    End Sub

    ''' <summary>
    ''' Only the area guards this direction; an FPM of 0 writes a CFM of 0.
    ''' </summary>
    Private Sub CalculateCfmFromFpm()

        If Me.DamperArea = 0 Then Exit Sub
        Dim FPMValue As Double = Me.FPM
        Dim CFMValue As Double = FPMValue * Me.DamperArea
        txtAirFlowCFM.Text = DalvirixGlobals.Current.Units.ConvertFlowAirForDisplay(CFMValue).ToString("F1")

    End Sub

    ''' <summary>
    ''' CFM takes precedence when it is positive; otherwise the typed FPM is used. Bands are in
    ''' internal velocity units: below 1000 is 0, below 2500 is 1, anything else 2. A CFM with no
    ''' area leaves FPM at 0, so the level is 0.
    ''' </summary>
    Private Function GetEnteredFPMLevel() As Integer
        Dim CFMValue As Double = Me.CFM
        Dim FPMValue As Double = 0

        If CFMValue > 0 Then
            ' calculate FPM
            If Me.DamperArea > 0 Then FPMValue = CFMValue / Me.DamperArea
        Else
            ' calculate CFM
            FPMValue = Me.FPM
            If Me.DamperArea > 0 Then CFMValue = FPMValue * Me.DamperArea
        End If

        If FPMValue < 1000.0 Then
            Return 0
        ElseIf FPMValue < 2500.0 Then
            Return 1
        Else
            Return 2
        End If

    End Function

#Region "Calculations"

    ''' <summary>
    ''' Force is Torque2 times the square root of 2 over the crank arm length: a torque of 50 with a
    ''' crank arm of 2 gives 50 × √1 = 50. A zero crank arm gives zero force instead of dividing by
    ''' zero. Writing RequiredForce also fires txtRequiredForce_TextChanged, and the grid is
    ''' re-filtered here only for a positive force.
    ''' </summary>
    Private Sub CalculateForce()

        ' calculate force using torque results
        If Me.CrankArmLength = 0 Then
            Me.RequiredForce = 0.0
        Else
            Me.RequiredForce = (Torque2 * (Math.Sqrt(2 / CrankArmLength)))
        End If

        SetActuatorQuantities()
        If Me.RequiredForce > 0 Then FilterDamperActuatorGrid()

    End Sub

    ''' <summary>
    ''' A visible diameter box means round. Sizes come back in internal units, and the product is
    ''' divided by 144 (12 × 12) before conversion for display: 24 by 12 gives 288 / 144 = 2, and a
    ''' diameter of 12 gives π × 36 / 144 ≈ 0.785. Assigning DamperArea rewrites txtCalculatedArea,
    ''' which starts the torque chain.
    ''' </summary>
    Private Sub CalculateArea()

        If txtDamperDiameter.Visible Then
            Me.DamperArea = _
                DalvirixGlobals.Current.Units.ConvertAreaForDisplay(
                (Math.PI * (DamperDiameter / 2) ^ 2) / 144)
        Else
            Me.DamperArea = _
                DalvirixGlobals.Current.Units.ConvertAreaForDisplay(
                Me.DamperHeight * Me.DamperWidth / 144)
        End If

    End Sub

    Private Sub CalculateTorque()
        ' Order matters, because Torque2 multiplies the Torque1 just computed.
        CalculateTorque1()
        CalculateTorque2()
    End Sub

    Private Sub CalculateTorque1()
        ' A visible manufacturer rating above zero takes precedence; otherwise round dampers use
        ' 10 and rectangular dampers use their blade constant. Example: an area of 2 with opposed
        ' blades with seals (index 2) gives 2 × 5 = 10.
        Torque1 = 0
        Dim TorqueRating As Double = 0
        Dim MfrTorqueRating As Double = ParseTextBox(txtManufacturersTorqueRating)
        If txtManufacturersTorqueRating.Visible AndAlso MfrTorqueRating > 0 Then
            TorqueRating = MfrTorqueRating
        End If

        ' determine the per foot square of damper area torque value
        ' if user overwrote it with MRT, just pulled that value
        If TorqueRating > 0 Then
            DamperRatedTorque = TorqueRating
        Else
            If txtDamperDiameter.Visible Then
                ' round damper
                DamperRatedTorque = 10
            Else
                Dim blade_rotation As Double = 1.0

                Select Case Me.cbxDamperBladeType.SelectedIndex
                    Case -1 ' empty line
                        'do nothing
                    Case 0
                        DamperRatedTorque = 7 * blade_rotation

                    Case 1
                        DamperRatedTorque = 4 * blade_rotation

                    Case 2
                        DamperRatedTorque = 5 * blade_rotation

                    Case 3
                        DamperRatedTorque = 3 * blade_rotation

                    Case 4
                        DamperRatedTorque = ParseTextBox(txtManufacturersTorqueRating)

                End Select

            End If

        End If

        Torque1 = GetTorque1()

    End Sub

    Private Sub CalculateTorque2()

        ' The velocity factor is read from the radios each time. Continuing the example at level
        ' 1: 10 × 1.5 = 15, converted for display and written to the torque box, whose TextChanged
        ' then fires.
        Me.VelocityFactor = GetVelocityFactor()
        ' The converted torque is not rounded.
        Torque2 = (DalvirixGlobals.Current.Units.ConvertTorqueForDisplay(GetTorque2()))
    End Sub

    Private Function GetTorque1() As Double
        Return DamperArea * DamperRatedTorque
    End Function

    Private Function GetTorque2() As Double
        Return Torque1() * VelocityFactor
    End Function

    Private Function GetTorqueValue() As Integer

        ' based on the condition, use correct torque value
        If Torque2 = 0 Then
            Return 0
        ElseIf Torque2 <= 18 Then
            Return 18
        ElseIf Torque2 <= 35 Then
            Return 35
        ElseIf Torque2 <= 60 Then
            Return 60
        ElseIf Torque2 <= 90 Then
            Return 90
        ElseIf Torque2 <= 133 Then
            Return 133
        ElseIf Torque2 <= 180 Then
            Return 180
        ElseIf Torque2 <= 266 Then
            Return 266
        ElseIf Torque2 <= 360 Then
            Return 360
        ElseIf Torque2 <= 720 Then
            Return 720
        Else
            DalvirixMessageBox.ShowError(DalvirixTextTranslations.GetText("errDamperHighTorque", ""))
        End If

    End Function

    Private Function GetVelocityFactor() As Double

        ' Levels 0, 1 and 2 map to 1.0, 1.5 and 2.0.
        If radFpmLevel0.Checked Then
            Return 1.0
        ElseIf radFpmLevel1.Checked Then
            Return 1.5
        ElseIf radFpmLevel2.Checked Then
            Return 2.0
        End If

    End Function

    Private Sub txtDamperAreaParameter_LostFocus(sender As Object, e As EventArgs) Handles txtDamperDiameter.LostFocus _
        , txtDamperHeight.LostFocus, txtDamperWidth.LostFocus
        ' Area is recomputed when any dimension box loses focus, not while typing.
        CalculateArea()

    End Sub

    Private Sub txtCalculatedArea_TextChanged(sender As Object, e As EventArgs) Handles txtCalculatedArea.TextChanged
        ' Any change to the area box, typed or computed, recalculates torque.
        CalculateTorque()
    End Sub

    Private Sub txtCrankArmLength_TextChanged(sender As Object, e As EventArgs) Handles txtCrankArmLength.TextChanged
        ' A new crank arm length recomputes force even while the linear inputs are hidden.
        CalculateForce()
    End Sub

    Private Sub txtCalculatedRequiredTorque_TextChanged(sender As Object, e As EventArgs) Handles txtCalculatedRequiredTorque.TextChanged
        ' A visible force box means the linear category is checked, so force is derived and drives
        ' quantities; otherwise torque drives them directly.
        If txtRequiredForce.Visible Then
            CalculateForce()
        Else
            SetActuatorQuantities()
            If Me.Torque2 > 0.0 Then FilterDamperActuatorGrid()

        End If
        ' Any torque change enables Add to schedule.
        btnDamperAddToSchedule.Enabled = True
    End Sub

    Private Sub txtRequiredForce_TextChanged(sender As Object, e As EventArgs) Handles txtRequiredForce.TextChanged
        SetActuatorQuantities()
        If Me.RequiredForce > 0.0 Then FilterDamperActuatorGrid()
    End Sub

    ''' <summary>
    ''' Writes ConfiguredQty into every row of the actuator table, not only the visible ones, for
    ''' the current requirement: RequiredForce when the force box is visible, otherwise Torque2,
    ''' both in internal units. GetDamperActuatorFilter then hides rows with ConfiguredQty 0.
    ''' Afterwards the saved filter and sort are restored and the recommended row is marked; an
    ''' error is shown when no row set boolActuatorFound.
    ''' </summary>
    Private Sub SetActuatorQuantities()
        If Me.DamperActuatorDataView Is Nothing Then Exit Sub

        Dim productLine As Integer = 0
        Dim drs(-1) As DataRow
        Dim rowFilter As String = Me.DamperActuatorDataView.RowFilter
        Dim sort As String = Me.DamperActuatorDataView.Sort

        ' dictionary holds selects per product line
        Dim drDict As New Dictionary(Of Integer, DataRow())

        Dim boolActuatorFound As Boolean = False

        Dim Value As Double = If(txtRequiredForce.Visible, RequiredForce, Me.Torque2)

        dgvActuators.SuspendLayout()

        ' Filter and sort are cleared while ConfiguredQty is written, because both use that
        ' column; otherwise the view would re-filter and reorder as each row changes.
        Me.DamperActuatorDataView.RowFilter = String.Empty
        Me.DamperActuatorDataView.Sort = String.Empty

        Me.dgcDamperModelNum.AutoSizeMode = DataGridViewAutoSizeColumnMode.None

        Dim preselect As Integer

        For Each dr As DataRow In Me.DamperActuatorDataView.Table.Rows

            Dim quantity As Integer = 0

            If chkJackshaft.Checked Then

                Dim jackshaftTorque As Double = SwDataRow.GetDoubleValue(dr, "JackshaftTorque", 0.0, 0.0)
                ' Jackshaft rule: one unit when the requirement fits JackshaftTorque, two when it
                ' fits twice that and the row allows TandemMount. Example: a requirement of 150
                ' against 100 gives 2 only for tandem-capable rows, otherwise 0.
                If Value <= jackshaftTorque Then
                    quantity = 1
                ElseIf Value <= 2 * jackshaftTorque And SwDataRow.GetBooleanValue(dr, "TandemMount", False, False) Then
                    quantity = 2
                End If

            Else

                ' check if product line is already selected
                productLine = SwDataRow.GetIntegerValue(dr, "ActuatorProductLine", 0, 0)
                Dim partNumber As String = SwDataRow.GetStringValue(dr, "MfgPartNumber", "", "")

                ' Chart rows are looked up once per product line and cached, including Nothing
                ' when the line has no row, so later rows of the same line reuse the result.
                If Not drDict.ContainsKey(productLine) Then
                    ' A chart row applies when MinTorque < requirement ≤ MaxTorque and its
                    ' ActiveDate is not in the future. The requirement is written with invariant
                    ' culture so a decimal comma cannot break the Select expression.
                    drs = Me.TorqueChartTable.Select(
                    "ActuatorFamily = " & productLine &
                    " AND (MinTorque < " & Value.ToString(System.Globalization.CultureInfo.InvariantCulture) &
                    " And MaxTorque >= " & Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")" &
                    " AND ActiveDate <= " & SwString.StrSqlParam(DateTime.Now, False, True))


                    If drs.Length > 0 Then

                        drDict.Add(productLine, drs)

                    Else
                        drDict.Add(productLine, Nothing)
                    End If
                Else
                    drs = drDict(productLine)
                End If

                Dim foundDrRow As DataRow = Nothing
                ' look for signal range match
                If drs IsNot Nothing AndAlso drs.Length > 0 Then

                    ' The first chart row whose signal range matches is used. An empty chart range
                    ' matches at once; otherwise the chart list is split on '|' and each item is
                    ' sought as '|item|' in the actuator's pipe-delimited range. Example: chart
                    ' '2|3' matches an actuator range containing '|3|'.
                    For Each drRow As DataRow In drs

                        Dim chartSignalRange As String = SwDataRow.GetStringValue(drRow, "ActuatorSignalRange", "", "")

                        If chartSignalRange = String.Empty Then
                            ' retrieve first item; linear damper
                            foundDrRow = drRow

                        Else

                            Dim sigAr() As String = chartSignalRange.Split("|"c)
                            Dim actuatorSignal As String = SwDataRow.GetStringValue(dr, "ActuatorSignalRange", "", "")

                            For Each item As String In sigAr
                                If actuatorSignal.Contains("|" & item & "|") Then
                                    foundDrRow = drRow
                                    Exit For
                                End If
                            Next
                        End If

                        If foundDrRow IsNot Nothing Then Exit For

                    Next

                End If

                quantity = SwDataRow.GetIntegerValue(foundDrRow, "Qty", 0, 0)

                ' Part numbers starting with AFA, the exact AF24-PC US, and any containing MFT95
                ' get no chart quantity, so they fall to the single-unit check below.
                If partNumber.StartsWith("AFA") OrElse partNumber = "AF24-PC US" OrElse partNumber.Contains("MFT95") Then
                    quantity = 0
                End If
                preselect = SwDataRow.GetIntegerValue(dr, "ActuatorDamperPreselect", 0, 0)
                ' Chart quantities above 1 are kept; otherwise a single actuator is used when its
                ' own ActuatorTorque covers the requirement, else 0. Example: a requirement of 150
                ' and an ActuatorTorque of 180 give 1.
                If quantity <= 1 Then
                    If Value <= SwDataRow.GetDoubleValue(dr, "ActuatorTorque", 0.0, 0.0) Then
                        quantity = 1
                    Else
                        quantity = 0
                    End If

                End If
            End If

            If quantity >= 1 AndAlso Not preselect = 4 Then
                boolActuatorFound = True
            End If

            ' The value goes straight into the table row; the Qty shading, the grid sort and
            ' MarkRecommendedRow all read it.
            dr("ConfiguredQty") = quantity

        Next

        Me.DamperActuatorDataView.RowFilter = rowFilter
        Me.DamperActuatorDataView.Sort = sort
        Me.dgcDamperModelNum.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        dgvActuators.ResumeLayout()

        MarkRecommendedRow()

        If Not boolActuatorFound Then DalvirixMessageBox.ShowError(DalvirixTextTranslations.GetText("errDamperHighTorque", ""))

    End Sub

    ''' <summary>
    ''' Highlights one suggested actuator only when exactly one category is checked, the torque is
    ''' positive, the application group is enabled and all six actuator combos have a pick beyond
    ''' index 0.
    ''' </summary>
    Protected Sub MarkRecommendedRow()

        Dim dblRequiredTorque As Double = Me.Torque2
        Dim checkCount As Integer = 0

        For Each chk As CheckBox In GetBodyStyleCheckBoxes()
            If chk.Checked Then
                checkCount += 1
            End If
        Next

        If checkCount <> 1 Then Exit Sub

        Dim performInit As Boolean = Not (
        grpDamperApplicationParameters.Enabled _
        AndAlso cbxActuatorAuxiliarySwitch.SelectedIndex > 0 _
        AndAlso cbxConnection.SelectedIndex > 0 _
        AndAlso cbxControlSignal.SelectedIndex > 0 _
        AndAlso cbxNEMARating.SelectedIndex > 0 _
        AndAlso cbxNominalVoltage.SelectedIndex > 0 _
        AndAlso cbxRunTime.SelectedIndex > 0) _
        OrElse dblRequiredTorque <= 0.0


        ' An empty grid leaves nothing to mark.
        If performInit OrElse dgvActuators.Rows.Count = 0 Then Exit Sub

        ' put data in private data view
        Dim filteredDataView As New DataView(DamperActuatorDataView.Table)
        ' A private view over the same table narrows the current filter to the chosen control
        ' signal and ActuatorRotationStroke 5; if nothing matches, the plain current filter is
        ' used.
        filteredDataView.RowFilter = Me.DamperActuatorDataView.RowFilter & " AND ActuatorSignalRange LIKE '%|" _
        & cbxControlSignal.SelectedValue.ToString & "|%' AND ActuatorRotationStroke = 5"

        If filteredDataView.Count = 0 Then
            filteredDataView.RowFilter = Me.DamperActuatorDataView.RowFilter
        End If

        ' Choose actuator with the highest quantity needed required qty, the lowest torque, then lowest part number (alphabetically).
        filteredDataView.Sort = "ConfiguredQty DESC, ActuatorTorque ASC, MfgPartNumber ASC"

        Dim strPartNumber As String = String.Empty
        If filteredDataView.Count > 0 Then
            ' The first row after sorting gives the part number; the grid is then searched for
            ' that part with the same signal, because the user may have sorted the grid
            ' differently.
            strPartNumber = SwDataRow.GetStringValue(filteredDataView.Item(0).Row, "MfgPartNumber", "", "")
        End If

        Dim backColor As System.Drawing.Color =
        If(performInit, System.Drawing.Color.White, System.Drawing.Color.LightGreen)

        ' Row 0 is used when no grid row matches.
        Dim selectedRow As DataGridViewRow = dgvActuators.Rows(0)

        ' move through rows, when actuator is match, match control signal
        Dim compareSignal As String = "|" & cbxControlSignal.SelectedValue.ToString & "|"

        For Each row As DataGridViewRow In dgvActuators.Rows

            Dim drv As DataRowView = DirectCast(row.DataBoundItem, DataRowView)

            ' Only the actuator's signal text is lower-cased; the compared value is not.
            If SwDataRow.GetStringValue(drv.Row, "MfgPartNumber", "", "") = strPartNumber AndAlso SwDataRow.GetStringValue(drv.Row, "ActuatorSignalRange", "", "").ToLower.Contains(compareSignal) Then
                selectedRow = row
                Exit For
            End If
        Next

        ' paint row
        For Each cell As DataGridViewCell In selectedRow.Cells
            cell.Style.BackColor = backColor
        Next

        ' select row
        selectedRow.Selected = True
        ' Scrolls so the marked row is the first one shown.
        dgvActuators.FirstDisplayedScrollingRowIndex = selectedRow.Index

    End Sub

#End Region

#Region "Filters"

    ''' <summary>
    ''' This method append condition to a filter string
    ''' filters are assumed to be stored on a datatable
    ''' </summary>
    ''' <param name="strFilter">
    ''' This parameter stores the filter string
    ''' </param>
    ''' <param name="strClause">
    ''' This parameter stores the string clause whick needs tobe added to the filter string
    ''' </param>
    ''' <returns>
    ''' This method return a string(strFilter)
    ''' </returns>
    ''' <remarks></remarks>
    Private Function AppendFilter(ByRef strFilter As String, strClause As String) As String

        ' append clause if one exists
        If strClause = String.Empty Then
            Return strFilter
        End If

        ' Example: an empty filter plus 'A' returns 'A ', then 'A ' plus 'B' returns 'A  AND B '.
        ' Because strFilter is ByRef, the caller's variable already holds the added AND when the
        ' result returns; callers assign the result back to the same variable.
        If strFilter <> String.Empty Then
            strFilter &= " AND "
        End If

        Return strFilter & strClause & " "

    End Function

    Private Sub FilterDamperActuatorGrid()

        ' Returns while IgnoreFilter is set, so bulk UI changes do not rebuild the filter each
        ' time.
        If IgnoreFilter Then Exit Sub
        SetDamperActuatorFilter(GetDamperActuatorFilter())

    End Sub

    ''' <summary>
    ''' Builds the grid filter from the categories, the jackshaft box and each actuator combo. The
    ''' optional field name leaves out that one combo's condition, so
    ''' GetDataTableForFilteredLookUpTable can list the values that combo could take given all the
    ''' other choices.
    ''' </summary>
    Private Function GetDamperActuatorFilter(Optional strIgnoredFilterField As String = "") As String

        Dim strFilter As String = String.Empty

        ' The category filter is never empty: it holds either the checked preselect values or a
        ' clause hiding linear actuators, so the jackshaft clause can be joined with a bare AND.
        strFilter = GetCheckedPreselectFilters()

        ' handle bool filters
        If chkJackshaft.Checked Then
            strFilter &= " AND (HasJackshaft <> 0)"
        End If

        If strIgnoredFilterField <> "ActuatorAuxSwitches" Then
            strFilter = GetComboFilter(strFilter, cbxActuatorAuxiliarySwitch, "ActuatorAuxSwitches", False)
        End If

        If strIgnoredFilterField <> "ActuatorConnection" Then
            strFilter = GetComboFilter(strFilter, cbxConnection, "ActuatorConnection", False)
        End If

        If strIgnoredFilterField <> "ActuatorRotationStroke" Then
            ' Stroke length filters only while it is visible, that is, while the linear category
            ' is checked.
            If cbxStrokeLength.Visible = True Then
                strFilter = GetComboFilter(strFilter, cbxStrokeLength, "ActuatorRotationStroke", False)
            End If
        End If

        If strIgnoredFilterField <> "ActuatorSignalRange" Then
            strFilter = GetComboFilter(strFilter, cbxControlSignal, "ActuatorSignalRange", True)
        End If

        If strIgnoredFilterField <> "ActuatorPowerSourceFlags" Then
            strFilter = GetComboFilter(strFilter, cbxNominalVoltage, "ActuatorPowerSourceFlags", True)
        End If

        If strIgnoredFilterField <> "ActuatorNEMARating" Then
            strFilter = GetComboFilter(strFilter, cbxNEMARating, "ActuatorNEMARating", False)
        End If

        If strIgnoredFilterField <> "ActuatorRunTime" Then
            ' The run-time combo is named ActuatorRunTime but filters the ActuatorRunningTime
            ' column, which holds seconds.
            strFilter = GetComboFilter(strFilter, cbxRunTime, "ActuatorRunningTime", False)
        End If

        ' Rows whose quantity was computed as 0 are hidden; rows with NULL, not yet given a
        ' quantity, stay visible.
        strFilter = AppendFilter(strFilter, "(ConfiguredQty >= 1 OR ConfiguredQty IS NULL)")

        Return strFilter

    End Function

    Public Sub SetDamperActuatorFilter(strFilter As String)

        Dim blnValuesChanged As Boolean

        ' ensure dataview is bound
        If Me.DamperActuatorDataView Is Nothing Then Exit Sub

        ' check if value would change
        blnValuesChanged = Not (Me.DamperActuatorDataView.RowFilter = strFilter)
        ' An unchanged filter returns early, skipping the re-sort, the marking and the drop-down
        ' refresh.
        If Not blnValuesChanged Then Exit Sub

        ' Auto-sizing of the model column is off while the view changes and back on afterwards, so
        ' columns are measured once.
        Me.dgcDamperModelNum.AutoSizeMode = DataGridViewAutoSizeColumnMode.None

        ' now change filter
        Me.DamperActuatorDataView.RowFilter = strFilter

        ' Highest quantity first, then lowest torque, then part number, which is the same order
        ' MarkRecommendedRow uses.
        Me.DamperActuatorDataView.Sort = "ConfiguredQty DESC, ActuatorTorque ASC, MfgPartNumber ASC"
        Me.dgcDamperModelNum.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Me.dgcDamperModelNum.MinimumWidth = 100

        MarkRecommendedRow()

        ' Drop-downs are narrowed after the grid so they offer only values still present under the
        ' new filter.
        FilterDamperDropDowns()

    End Sub

#Region "Filter Checkboxes"

    Private Sub cbxFilter_SelectedIndexChanged(sender As Object, e As EventArgs)
        FilterDamperActuatorGrid()
    End Sub

    Private Function GetCheckedPreselectFilters() As String

        ' Checked categories give 'ActuatorDamperPreselect IN (…) ' listing the digit after
        ' optBodyStyle of each, e.g. categories 1 and 5 give 'ActuatorDamperPreselect IN (1,5) '.
        ' With none checked, the result is 'ActuatorDamperPreselect <> 4', so linear actuators
        ' stay hidden until their category is chosen.
        Dim strReturn As String = String.Empty
        Dim blnIsLinearChecked As Boolean = False

        For Each ctlTable As Control In Me.grpDamperActuatorTypes.Controls
            If TypeOf ctlTable Is TableLayoutPanel Then
                For Each ctl As Control In ctlTable.Controls
                    If TypeOf ctl Is CheckBox Then
                        Dim cbx As CheckBox = DirectCast(ctl, CheckBox)

                        If cbx.Checked Then
                            If cbx.Name = "optBodyStyle4" Then
                                blnIsLinearChecked = True
                            End If

                            Dim strName As String = cbx.Name.Substring("optBodyStyle".Length)
                            strReturn &= "," & strName
                        End If
                    End If
                Next
            End If

        Next

        Dim linearFilterStr As String = String.Empty
        If Not blnIsLinearChecked Then
            linearFilterStr = "ActuatorDamperPreselect <> 4"
        End If

        If strReturn <> String.Empty Then
            If linearFilterStr <> String.Empty Then
                linearFilterStr = "(" & linearFilterStr & " AND ActuatorDamperPreselect IN (" & strReturn.Substring(1) & ") )"
            End If
            linearFilterStr = "ActuatorDamperPreselect IN (" & strReturn.Substring(1) & ") "
        End If

        Return linearFilterStr

    End Function

#End Region

#Region "Filter Drop downs"

    Private Function GetComboFilter(strFilter As String, cbx As System.Windows.Forms.ComboBox, strColumnName As String, boolUseWildcard As Boolean) As String

        ' No filter is added for an empty selection or the -1 placeholder entry. Values go into
        ' the expression unquoted, so they compare as numbers.
        If cbx.SelectedIndex = -1 OrElse cbx.SelectedValue.ToString = "-1" Then Return strFilter

        Dim strValue As String = cbx.SelectedValue.ToString

        ' append value to filter 
        If boolUseWildcard Then

            ' use wildcards to start and end 
            ' Fix filters for the fire/smoke drop downs
            Select Case cbx.Name

                ' Signal range and power source use their own filter builders. Other wildcard
                ' columns are pipe-delimited lists, so '|v|' matches whole entries only: value 3
                ' matches '|13|3|' through '|3|' but not '|13|' alone.
                Case "ActuatorSignalRange"
                    Return AppendFilter(strFilter, GetActuatorControlSignalFilter(strValue))
                Case "ActuatorPowerSourceFlags"
                    Return AppendFilter(strFilter, GetActuatorPowerSourceFlagsFilter(strValue))
                Case Else
                    Return AppendFilter(strFilter, strColumnName & " LIKE '%|" & strValue & "|%'")

            End Select



        Else

            ' use straight equals
            Select Case cbx.Name
                Case "ActuatorAuxSwitches"

                    ' Aux switch value 2 also accepts rows with 3, giving '(ActuatorAuxSwitches =
                    ' 2 OR ActuatorAuxSwitches = 3)'.
                    If strValue = "2" Then
                        Return AppendFilter(strFilter, "(" & strColumnName & " = " & strValue & " OR " & strColumnName & " = 3)")
                    End If

                Case "NominalVoltage"

                    Select Case strValue
                        Case "3", "5", "6"
                            Return AppendFilter(strFilter, "(" & strColumnName & " = " & strValue & " OR " & strColumnName & " = '4')")
                        Case "4"
                            Return AppendFilter(strFilter, "(" & strColumnName & " = " & strValue & " OR " & strColumnName & " = '3' OR " & strColumnName & " = '5' OR " & strColumnName & " = '6')")
                    End Select


                Case "ActuatorNEMARating"
                    ' NEMA rating 5 also accepts 7.
                    If strValue = "5" Then
                        Return AppendFilter(strFilter, "(" & strColumnName & " = " & strValue & " OR " & strColumnName & " = 7)")
                    End If

                Case "ActuatorRunTime"
                    Select Case strValue
                        Case "1"
                            ' Run time bands on stored seconds: 1 is 23 or less, 2 is above 23 up
                            ' to 42, and 3 is the listed values or above 42.
                            Return AppendFilter(strFilter, strColumnName & " <= 23")
                        Case "2"
                            Return AppendFilter(strFilter, "(" & strColumnName & " > 23 AND " & strColumnName & " <= 42)")
                        Case "3"
                            Return AppendFilter(strFilter, "(" & strColumnName & " IN (28,31,34,36,37) OR " & strColumnName & " > 42)")
                    End Select

            End Select

            ' Values with no special case, and special cases whose value has no extra rule, end in
            ' a plain equality.
            Return AppendFilter(strFilter, strColumnName & " = " & strValue)

        End If

    End Function

    Public Property CurrentFilteredLookUpTable() As LookUpTable
        Get
            Return mvarCurrentFilteredLookUpTable
        End Get
        Set(value As LookUpTable)
            mvarCurrentFilteredLookUpTable = value
        End Set
    End Property

    ''' <summary>
    ''' Get the starting point for a filter based on other dropdowns
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDataTableForFilteredLookUpTable(sender As Object) As DataTable
        Dim cbx As ComboBox = DirectCast(sender, ComboBox)
        ' Starts from the full table and keeps the rows that pass every condition except the one
        ' belonging to this combo, matched by its Name.
        Dim strFilter As String = GetDamperActuatorFilter(cbx.Name)
        Dim dv As New DataView(DamperActuatorDataView.Table)
        dv.RowFilter = strFilter

        Return dv.ToTable
    End Function

    Private Sub FilterDamperDropDowns()
        Dim lstIfContains As DalvirixComboBoxIfContainsList

        ' Filtering is suspended while combos are refilled, because changing their items or
        ' selection fires cbxFilter_SelectedIndexChanged.
        IgnoreFilter = True
        Dim dt As DataTable = DamperActuatorDataView.Table

        'Correct filtering for items containing the desired values.
        'Before, anything containing 4, 6, or 7 was allowed.
        'Now, only values containing the desired values(s) will be allowed in addition to the values specified in the cbx.
        lstIfContains = New DalvirixComboBoxIfContainsList
        lstIfContains.Add(New DalvirixComboBoxIfContains(4, New Integer() {3, 5}))
        lstIfContains.Add(New DalvirixComboBoxIfContains(7, New Integer() {1, 3, 5}))
        DalvirixComboBox.FilterDropDownTableOnDataTable("ActuatorPowerSourceFlags", cbxNominalVoltage, dt, AddressOf GetDamperActuatorFilter, lstIfContains, Me, "")
        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxConnection, dt, AddressOf GetDamperActuatorFilter, Nothing, Me)
        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxStrokeLength, dt, AddressOf GetDamperActuatorFilter, Nothing, Me)
        'Anything containing 2 also includes 3 (see Excel spreadsheet)
        lstIfContains = New DalvirixComboBoxIfContainsList
        lstIfContains.Add(New DalvirixComboBoxIfContains(3, New Integer() {2}))
        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxActuatorAuxiliarySwitch, dt, AddressOf GetDamperActuatorFilter, lstIfContains, Me)
        lstIfContains = New DalvirixComboBoxIfContainsList
        lstIfContains.Add(New DalvirixComboBoxIfContains(7, New Integer() {4, 5, 6, 7}))
        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxControlSignal, dt, AddressOf GetDamperActuatorFilter, lstIfContains, Me)
        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxNEMARating, dt, AddressOf GetDamperActuatorFilter, Nothing, Me)

        ' runtime dropdown needs to be handled differently
        ' since the values for selecting run time are made up, and do not actually appear in the database
        Dim strField As String = "ActuatorRunningTime"
        ' Running times in the remaining rows are reduced to bands 1 to 3, as the run-time lookup
        ' uses, so only bands that some remaining actuator falls into are offered. Example: times
        ' of 15 and 30 give bands 1 and 2.
        Dim intValues As List(Of Integer) = GetFilterValuesForLookupTable(strField, GetDataTableForFilteredLookUpTable(cbxRunTime), strField, Nothing)

        ' since run time has multiple ranges, need to adapt original values to new values that will define all ranges
        Dim hasLessThen35 As Boolean = False
        Dim has35To95 As Boolean = False
        Dim hasMoreThen95 As Boolean = False

        For Each intValue As Integer In intValues
            Select Case GetActuatorRunTimeValue(intValue)
                Case ActuatorRunTime.HasLessThen35
                    hasLessThen35 = True
                Case ActuatorRunTime.Has35To95
                    has35To95 = True
                Case ActuatorRunTime.HasMoreThen95
                    hasMoreThen95 = True
            End Select

        Next

        intValues.Clear()

        If hasLessThen35 Then
            intValues.Add(1)
        End If

        If has35To95 Then
            intValues.Add(2)
        End If

        If hasMoreThen95 Then
            intValues.Add(3)
        End If

        ' With the new values stored in intValues, we can now filter the run time lookup table with the correct values

        Dim strCurrent As Object = cbxRunTime.SelectedValue
        ' The selection was saved before reloading, because reloading replaces the items.
        LoadDropDownFromLookUpTable(cbxRunTime, GetFilteredLookupTable("ActuatorRunTime", intValues))

        ' attempt to restore old selection for run time, unless it hasn't yet been modified   
        If cbxRunTime.Items.Count = 2 Then
            ' With exactly two entries the second is selected automatically; otherwise the earlier
            ' value is restored when there was one.
            cbxRunTime.SelectedIndex = 1
        ElseIf strCurrent IsNot Nothing Then
            cbxRunTime.SelectedValue = strCurrent

        End If

        ' now clear everything if there is no data
        If DamperActuatorDataView.Count = 0 Then
            ' When no actuator is left, every actuator combo is cleared and the grid re-filtered
            ' with filtering enabled, which widens the view again.
            For Each ctl As ComboBox In New ComboBox() {cbxActuatorAuxiliarySwitch, cbxConnection, cbxControlSignal, cbxNEMARating, cbxNominalVoltage, cbxRunTime, cbxStrokeLength}
                ctl.SelectedIndex = -1
            Next

            IgnoreFilter = False
            FilterDamperActuatorGrid()

        End If

        IgnoreFilter = False

    End Sub

    Private Function GetActuatorRunTimeValue(intValue As Integer) As ActuatorRunTime

        ' intValue comes in the format of a number of seconds representing a percentage of a range
        ' The test lookup table uses percentages, 1 - 3, making our conversion an estimate

        If intValue <= 23 Then
            ' Up to 23 seconds is the first band; above 23 up to 42 is the second.
            Return ActuatorRunTime.HasLessThen35

        ElseIf intValue > 23 AndAlso intValue <= 42 Then
            Return ActuatorRunTime.Has35To95

        ElseIf Not (intValue <= 42 AndAlso intValue <> 28 AndAlso intValue <> 31 AndAlso intValue <> 34 AndAlso intValue <> 35 AndAlso intValue <> 37) _
            OrElse intValue = 38 Then

            Return ActuatorRunTime.HasMoreThen95
        End If

    End Function

#End Region

#End Region


#Region "Actuator data grid"

    Private Sub dgvActuators_SelectionChanged(sender As Object, e As EventArgs) Handles dgvActuators.SelectionChanged
        If dgvActuators.SelectedRows.Count > 0 Then
            Dim DamperRow As DataGridViewRow = dgvActuators.SelectedRows(0)

        End If

    End Sub


    Private Sub dgvActuators_CellContentClick(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles dgvActuators.CellContentClick
        ' Header clicks (row -1) are ignored.
        If e.RowIndex < 0 Then Exit Sub

        ' Did user click on datasheet
        If e.ColumnIndex = dgcDamperDatasheet.Index Then
            ' Only the datasheet column reacts, and a row without a datasheet name does nothing.
            Dim drAct As DataRow = DirectCast(Me.dgvActuators.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            Dim fileName As String = SwDataRow.GetStringValue(drAct, "ActuatorDatasheet", "", "")
            If fileName <> String.Empty Then
                DalvirixGlobals.Current.ShowPdfFile(fileName)
            End If

        End If
    End Sub

    Private Function GetDamperActuatorRow() As DataRow
        ' Returns Nothing when no row is selected; otherwise the data row behind the first
        ' selected grid row.
        If dgvActuators.SelectedRows.Count = 0 Then Return Nothing

        Return DirectCast(dgvActuators.SelectedRows(0).DataBoundItem, DataRowView).Row

    End Function

    Public Sub SelectActuator(strActuatorMfgPartNumber As String)
        For Each row As DataGridViewRow In dgvActuators.Rows

            ' Compares the first cell's text with the part number; each matching row is selected
            ' and scrolled to, so the last match ends as the first row shown.
            If row.Cells(0).Value.ToString <> strActuatorMfgPartNumber Then Continue For

            row.Selected = True
            dgvActuators.FirstDisplayedScrollingRowIndex = row.Index

        Next

    End Sub

    Private Sub dgvActuators_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvActuators.CellFormatting

        ' A row may still be painted while a new filter rebinds the grid; it has no data then.
        If e.RowIndex < 0 OrElse Me.dgvActuators.Rows(e.RowIndex).DataBoundItem Is Nothing Then Exit Sub

        Select Case e.ColumnIndex
            ' The stored torque or force is in internal units; it is converted for display with
            ' one decimal and the unit name is appended.
            Case dgcDamperTorqueForce.Index
                Dim drAct As DataRow = DirectCast(Me.dgvActuators.Rows(e.RowIndex).DataBoundItem, DataRowView).Row

                ' linear actuators show force instead of torque
                If SwDataRow.GetIntegerValue(drAct, "ActuatorDamperPreselect", 0, 0) = 4 Then
                    e.Value = DalvirixGlobals.Current.Units.ConvertForceForDisplay(SwDouble.Parse(e.Value.ToString, 0.0, False)).ToString("F1") & " " & DalvirixGlobals.Current.Units.Force.GetDisplayUnits
                Else
                    e.Value = DalvirixGlobals.Current.Units.ConvertTorqueForDisplay(SwDouble.Parse(e.Value.ToString, 0.0, False)).ToString("F1") & " " & DalvirixGlobals.Current.Units.Torque.GetDisplayUnits
                End If

            Case dgcDamperRunTime.Index
                Dim drAct As DataRow = DirectCast(Me.dgvActuators.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
                ' Run time and stroke columns show the row's text columns instead of their numeric
                ' values.
                e.Value = SwDataRow.GetStringValue(drAct, "ActuatorRunningTimeText", "", "")

            Case dgcDamperRotationStroke.Index
                Dim drAct As DataRow = DirectCast(Me.dgvActuators.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
                e.Value = SwDataRow.GetStringValue(drAct, "ActuatorRotationStrokeText", "", "")

        End Select

    End Sub

    Private Sub dgvActuators_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvActuators.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Double-clicking a data row acts like Add to schedule for the selected row.
        btnAddToSchedule_Click(Nothing, Nothing)

    End Sub

    Private Sub dgvActuators_DataBindingComplete(sender As System.Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvActuators.DataBindingComplete
        ' Iterate through grid rows, shading multiple-quantity rows
        For Each gridrow As DataGridViewRow In dgvActuators.Rows
            ' After every rebind, the Qty cell of each actuator needing more than one unit is
            ' shaded gold.
            Dim DataRow As DataRow = SwDataGridView.GetDataRow(gridrow)
            Dim qty As Integer = SwDataRow.GetIntegerValue(DataRow, "ConfiguredQty", 0, 0)
            If qty > 1 Then
                gridrow.Cells(dgcDamperQty.Name).Style.BackColor = Color.Gold
            End If
        Next
    End Sub

    Private Sub dgvActuators_Sorted(sender As System.Object, e As System.EventArgs) Handles dgvActuators.Sorted
        ' A user sort reorders rows, so the recommended row is found and painted again.
        MarkRecommendedRow()
    End Sub

#End Region

#Region "Schedule Functionality"

    Private Sub btnAddToSchedule_Click(sender As Object, e As EventArgs) Handles btnDamperAddToSchedule.Click
        Dim drAct As DataRow = Me.GetDamperActuatorRow()

        If drAct Is Nothing Then
            Exit Sub
        End If

        Dim qty As Integer = SwDataRow.GetIntegerValue(drAct, "ConfiguredQty", 0, 0)
        Dim productLine As String = SwDataRow.GetStringValue(drAct, "ActuatorProductLineText", "", "")
        Dim addZg102 As Boolean = False

        ' For more than one unit of an AF, AFB or GM product line, a dialog offers the bracket
        ' unless the user chose not to be asked again; its addZg102 choice is passed to the
        ' schedule.
        If qty > 1 Then
            If Not DalvirixIgnoredSettings.IgnoreZgBracket AndAlso (productLine = "AF" OrElse productLine = "AFB" _
            OrElse productLine = "GM") Then

                Using thisForm As New frmDamperActuatorZgBracket
                    Dim result As DialogResult = thisForm.ShowDialog()

                    DalvirixIgnoredSettings.IgnoreZgBracket = thisForm.chkConfirmAsk.Checked
                    addZg102 = thisForm.chkAddZg102.Checked
                End Using
            End If
        End If

        ' Parameters are read before the jackshaft dialog so its configuration can be added to
        ' them; cancelling that dialog adds nothing.
        Dim damperActuatorParams As DamperActuatorParameters = GetParameters()
        If chkJackshaft.Checked Then
            Using jackshaftForm As New frmDamperActuatorJackshaft
                jackshaftForm.Initialize(drAct)
                If jackshaftForm.ShowDialog = DialogResult.Cancel Then
                    Exit Sub
                End If
                damperActuatorParams.JackshaftConfiguration = jackshaftForm.JackshaftConfiguration()
            End Using
        End If

        ScheduleManager.AddDamperActuatorToSchedule(drAct, damperActuatorParams, addZg102)
        btnDamperUpdateSchedule.Enabled = False

    End Sub

    Private Sub btnUpdateSchedule_Click(ByVal sender As Object, e As EventArgs) Handles btnDamperUpdateSchedule.Click
        Dim dr As DataRow = Me.GetDamperActuatorRow()
        If dr Is Nothing Then Exit Sub
        ' Writes the selected actuator and the current parameters over the schedule row opened by
        ' EditScheduleRow.
        ScheduleManager.UpdateCurrentDamperActuatorScheduleRow(dr, GetParameters())
    End Sub

    Private Function GetParameters() As DamperActuatorParameters

        ' Values are taken through the properties, so airflow, torque, force, area and sizes are
        ' in internal units, while blade and damper type are kept as display text. Size fields
        ' with an empty box, and FpmLevel with no radio checked, keep the parameter object's
        ' defaults.
        Dim params As New DamperActuatorParameters

        With params
            .AirFlowCFM = Me.CFM
            .AirFlowFPM = Me.FPM
            .CalculatedRequiredTorque = Me.Torque2
            .RequiredForce = Me.RequiredForce
            .DamperArea = Me.DamperArea
            .DamperBladeType = Me.cbxDamperBladeType.Text
            If txtDamperDiameter.Text <> String.Empty Then .DamperDiameter = Me.DamperDiameter
            If txtDamperHeight.Text <> String.Empty Then .DamperHeight = Me.DamperHeight
            .DamperType = Me.cbxDamperType.Text
            If txtDamperWidth.Text <> String.Empty Then .DamperWidth = Me.DamperWidth
            If txtCrankArmLength.Text <> String.Empty Then .DamperCrankArmLength = Me.CrankArmLength
            If txtManufacturersTorqueRating.Text <> String.Empty Then _
                .ManufacturersTorqueRating = SwDouble.Parse(Me.txtManufacturersTorqueRating.Text, 0.0, False)
            If radFpmLevel0.Checked Then .FpmLevel = 0
            If radFpmLevel1.Checked Then .FpmLevel = 1
            If radFpmLevel2.Checked Then .FpmLevel = 2

        End With

        Return params

    End Function

#End Region
End Class
