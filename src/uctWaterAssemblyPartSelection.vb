' Backs a Windows Forms control for choosing a water or steam valve assembly. It reads the medium,
' application, control, pipe size and sizing inputs from combo boxes, text boxes and grids, and
' exposes them as typed properties. SelectedMedium is the base for ApplicationMode, and
' ApplicationMode in turn decides ScheduleTableName, UseCv60 and the flow conversion. For that
' reason the water and steam texts must be set before those properties give a meaningful answer.
' Initialize runs the base initialization first, then picks imperial or metric column names,
' formats the grids, attaches numeric validation to the input boxes, loads the medium texts and
' finally loads the valves.
Imports Aldenor.Windows.Forms
Imports Aldenor.Types

Partial Public Class uctWaterAssemblyPartSelection
    Inherits DalvirixPartSelector

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses on this class can attach to their events.
    ''' </summary>
    Friend WithEvents txtDiffPressure As System.Windows.Forms.TextBox
    Friend WithEvents txtFlow As System.Windows.Forms.TextBox
    Friend WithEvents lblDifferentialPressure As System.Windows.Forms.Label
    Friend WithEvents lblFlow As System.Windows.Forms.Label
    Friend WithEvents cbxApplication As System.Windows.Forms.ComboBox
    Friend WithEvents lblApplication As System.Windows.Forms.Label
    Friend WithEvents cbxControl As System.Windows.Forms.ComboBox
    Friend WithEvents lblControl As System.Windows.Forms.Label
    Friend WithEvents cbxMedium As System.Windows.Forms.ComboBox
    Friend WithEvents lblMedium As System.Windows.Forms.Label
    Friend WithEvents lnkPivEnergyModeling As System.Windows.Forms.LinkLabel
    Friend WithEvents btnAddAssemblyManually As System.Windows.Forms.Button
    Friend WithEvents dgcActuatorPartNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcActuatorTorqueForce As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcControl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcProtection As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAssemblyListPrice As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Translated display texts for the two media. SelectedMedium compares the selected combo text
    ''' against them by exact string equality, and its setter selects by them.
    ''' </summary>
    Private mvarWaterText, mvarSteamText As String
    Private mvarIgnoreValveFilter, mvarIgnoreValveGroup, mvarIgnoreActuatorFilter, mvarIgnoreEffectiveDpv As Integer
    ''' <summary>
    ''' The flags and counters here are plain stored state. Of these, only the Ignore values,
    ''' WasPressureIndependent and WasNotSteam are reachable through the properties below.
    ''' </summary>
    Private mvarIgnoreCvInputChanges, mvarWasPressureIndependent, mvarWasNotSteam, mvarPiccvTypeSelected, boolIgnoreIndexChanged As Boolean
    Private mvarPresureIndependentSelectedCount As Integer
    ''' <summary>
    ''' Both dictionaries are keyed by name. The ValveComboBoxes and ActuatorComboBoxes setters
    ''' replace the whole dictionary instead of merging into it.
    ''' </summary>
    Private mvarValveComboBoxes As New Dictionary(Of String, System.Windows.Forms.ComboBox)
    Private mvarActuatorComboBoxes As New Dictionary(Of String, System.Windows.Forms.ComboBox)
    Private mvarAutoSelectedComboBoxes As New List(Of String)
    Private mvarValves As ValveTable
    Private mvarValvesDataView, mvarActuatorsDataView As DataView
    Private mvarCalculationsForm As frmCalculations
    ' The names of the body style check boxes, as in uctWaterAssemblyPartSelectionV2.
    Private Const BUTTERFLY As String = "optBodyStyle10", PIV As String = "optBodyStyle1", EPIV As String = "optBodyStyle11"
    Private Const CCV As String = "optBodyStyle2", ZONE As String = "optBodyStyle8", EV As String = "optBodyStyle15"

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property PreselectionItems As ValvePreselectionItemList

    ''' <summary>
    ''' Fixed to WaterAssembly, so code that works through the DalvirixPartSelector base type can
    ''' tell which selector this is.
    ''' </summary>
    Public Overrides ReadOnly Property PartSelectionType As DalvirixPartSelectionType
        Get
            Return DalvirixPartSelectionType.WaterAssembly
        End Get
    End Property

    ''' <summary>
    ''' Hidden serialization keeps the Windows Forms designer from writing this runtime-only value
    ''' into InitializeComponent; the same attribute serves each property below.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property WaterText As String
        Get
            Return mvarWaterText
        End Get
        Set(value As String)
            mvarWaterText = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property SteamText As String
        Get
            Return mvarSteamText
        End Get
        Set(value As String)
            mvarSteamText = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IgnoreValveFilter As Integer
        Get
            Return mvarIgnoreValveFilter
        End Get
        Set(value As Integer)
            mvarIgnoreValveFilter = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IgnoreValveGroup As Integer
        Get
            Return mvarIgnoreValveGroup
        End Get
        Set(value As Integer)
            mvarIgnoreValveGroup = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IgnoreActuatorFilter As Integer
        Get
            Return mvarIgnoreActuatorFilter
        End Get
        Set(value As Integer)
            mvarIgnoreActuatorFilter = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IgnoreEffectiveDpv As Integer
        Get
            Return mvarIgnoreEffectiveDpv
        End Get
        Set(value As Integer)
            mvarIgnoreEffectiveDpv = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IgnoreCvInputChanges As Boolean
        Get
            Return mvarIgnoreCvInputChanges
        End Get
        Set(value As Boolean)
            mvarIgnoreCvInputChanges = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValveComboBoxes As Dictionary(Of String, System.Windows.Forms.ComboBox)
        Get
            Return mvarValveComboBoxes
        End Get
        Set(value As Dictionary(Of String, System.Windows.Forms.ComboBox))
            mvarValveComboBoxes = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValveBodySizeProperty As String
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValveMaxTempProperty As String
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ActuatorValveCloseOffProperty As String
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ActuatorComboBoxes As Dictionary(Of String, System.Windows.Forms.ComboBox)
        Get
            Return mvarActuatorComboBoxes
        End Get
        Set(value As Dictionary(Of String, System.Windows.Forms.ComboBox))
            mvarActuatorComboBoxes = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AutoSelectedComboBoxes As List(Of String)
        Get
            Return mvarAutoSelectedComboBoxes
        End Get
        Set(value As List(Of String))
            mvarAutoSelectedComboBoxes = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Valves As ValveTable
        Get
            Return mvarValves
        End Get
        Set(value As ValveTable)
            mvarValves = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValveDataView As DataView
        Get
            Return mvarValvesDataView
        End Get
        Set(value As DataView)
            mvarValvesDataView = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ActuatorsDataView As DataView
        Get
            Return mvarActuatorsDataView
        End Get
        Set(value As DataView)
            mvarActuatorsDataView = value
        End Set
    End Property

    ''' <summary>
    ''' With nothing selected the result is Unknown. Otherwise the selected item's text is matched
    ''' against WaterText and then SteamText, and any other text also gives Unknown.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property SelectedMedium As ValveMedium
        Get
            If cbxMedium.SelectedIndex < 0 Then Return ValveMedium.Unknown
            Dim medium As String = cbxMedium.SelectedItem.ToString()
            If medium = WaterText Then Return ValveMedium.Water
            If medium = SteamText Then Return ValveMedium.Steam
            Return ValveMedium.Unknown
        End Get
        Set(value As ValveMedium)
            ' Water and Steam select by their translated text. Every other value, Unknown
            ' included, clears the medium selection by setting the index to -1.
            Select Case value
                Case ValveMedium.Water
                    cbxMedium.SelectedItem = WaterText
                Case ValveMedium.Steam
                    cbxMedium.SelectedItem = SteamText
                Case Else
                    cbxMedium.SelectedIndex = -1
            End Select
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ApplicationMode As ValveApplicationMode
        Get
            ' Derived rather than stored: Water splits on IsPressureIndependent, so a water medium
            ' with application value 2 reports PressureIndependent.
            Select Case Me.SelectedMedium
                Case ValveMedium.Water
                    If Me.IsPressureIndependent Then
                        Return ValveApplicationMode.PressureIndependent
                    Else
                        Return ValveApplicationMode.Water
                    End If
                Case ValveMedium.Steam
                    Return ValveApplicationMode.Steam
                Case ValveMedium.Unknown
                    Return ValveApplicationMode.Unknown
            End Select
        End Get
        Set(value As ValveApplicationMode)
            ' Plain Water and Steam also clear the application combo, so IsPressureIndependent
            ' then reads False. PressureIndependent instead forces the water medium and looks up
            ' the application.
            Select Case value
                Case ValveApplicationMode.Water
                    cbxMedium.SelectedItem = WaterText
                    cbxApplication.SelectedIndex = -1
                Case ValveApplicationMode.Steam
                    cbxMedium.SelectedItem = SteamText
                    cbxApplication.SelectedIndex = -1
                Case ValveApplicationMode.PressureIndependent
                    cbxMedium.SelectedItem = WaterText
                    ' Selects the first application item whose Value is 2, the same value
                    ' IsPressureIndependent tests. If no item has that value, the application
                    ' combo is left unchanged.
                    For Each applicationItem As Data.LookupValue In cbxApplication.Items
                        If applicationItem.Value = 2 Then
                            cbxApplication.SelectedItem = applicationItem
                            Exit For
                        End If
                    Next
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Maps ApplicationMode one to one onto the schedule table names. Any mode outside the three
    ''' named cases falls to Unknown.
    ''' </summary>
    Public ReadOnly Property ScheduleTableName As ScheduleTableName
        Get
            Select Case Me.ApplicationMode
                Case ValveApplicationMode.PressureIndependent
                    Return Aldenor.Dalvirix.ScheduleTableName.PressureIndependent
                Case ValveApplicationMode.Steam
                    Return Aldenor.Dalvirix.ScheduleTableName.Steam
                Case ValveApplicationMode.Water
                    Return Aldenor.Dalvirix.ScheduleTableName.Water
                Case Else
                    Return Aldenor.Dalvirix.ScheduleTableName.Unknown
            End Select
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property SelectedControl As ActuatorControl
        Get
            ' The control code is read as text from SelectedValue: "1" means OnOff and "2" means
            ' Modulating. For example, a selected item whose value member holds 2 gives
            ' Modulating; any other value gives Unknown.
            If cbxControl.SelectedIndex = -1 Then Return ActuatorControl.Unknown

            Select Case cbxControl.SelectedValue.ToString
                Case "1"
                    Return ActuatorControl.OnOff
                Case "2"
                    Return ActuatorControl.Modulating
                Case Else
                    Return ActuatorControl.Unknown
            End Select
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property IsButterflyValveTypeOnlyAm As Boolean
        Get
            ' True only in the AM region, when exactly one valve type is counted as selected and
            ' that type is the butterfly one.
            Return DalvirixGlobals.Current.Region = DalvirixRegion.AM AndAlso mvarCountOfSelectedValveTypes = 1 AndAlso mvarButterflyValveTypeSelected
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property UseCv60 As Boolean
        Get
            ' All four conditions must hold: a butterfly-only AM selection, steam, the AM region
            ' and modulating control. The region test repeats one that IsButterflyValveTypeOnlyAm
            ' already requires.
            Return IsButterflyValveTypeOnlyAm AndAlso ApplicationMode = ValveApplicationMode.Steam AndAlso DalvirixGlobals.Current.Region = DalvirixRegion.AM AndAlso SelectedControl = ActuatorControl.Modulating
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property IsPressureIndependent As Boolean
        Get
            ' With no application selected this is False. Otherwise SelectedValue's text is
            ' compared with "2", the same code that the ApplicationMode setter selects for
            ' PressureIndependent.
            If cbxApplication.SelectedIndex < 0 Then Return False
            Return cbxApplication.SelectedValue.ToString = (2).ToString
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property WasPressureIndependent As Boolean
        Get
            Return mvarWasPressureIndependent
        End Get
        Set(value As Boolean)
            mvarWasPressureIndependent = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property WasNotSteam As Boolean
        Get
            Return mvarWasNotSteam
        End Get
        Set(value As Boolean)
            mvarWasNotSteam = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property SelectedValveMfgPartNumber As String
        Get
            ' Reads the first selected cell of the valve grid, which Initialize puts into
            ' cell-select mode. An empty selection, a null cell or the grid's select placeholder
            ' text all give an empty string.
            If dgvValves.SelectedCells.Count = 0 Then Return String.Empty
            If dgvValves.SelectedCells(0).Value Is Nothing Then Return String.Empty

            Dim valvePartNumber As String = dgvValves.SelectedCells(0).Value.ToString
            If valvePartNumber = DalvirixTable.SelectText Then Return String.Empty

            ' Three cases follow. With no bracketed value and no comma, the whole cell text is the
            ' part number. With a bracketed value, that value wins. With a comma but no brackets,
            ' the cell text is ambiguous and the result is empty; for example, "A, B" gives an
            ' empty string.
            Dim appendedSparePartNumber As String = SwString.StrFindInsideDelimiters(valvePartNumber, "[", "]")
            If appendedSparePartNumber = String.Empty AndAlso Not valvePartNumber.Contains(",") Then Return valvePartNumber
            If appendedSparePartNumber <> String.Empty Then Return appendedSparePartNumber

            Return String.Empty
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property SelectedValveRow As DataRow
        Get
            ' An empty part number means no valve row, so ValveTable.GetValveRow is only called
            ' with a non-empty number.
            Dim selectedValvePartNumber As String = SelectedValveMfgPartNumber
            If selectedValvePartNumber = String.Empty Then Return Nothing
            Return Valves.GetValveRow(selectedValvePartNumber)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property SelectedActuatorMfgPartNumber As String
        Get
            ' Unlike the valve grid, the actuator cell text is returned as is, with no bracket or
            ' comma handling.
            If dgvActuators.SelectedCells.Count = 0 Then Return String.Empty
            If dgvActuators.SelectedCells(0).Value Is Nothing Then Return String.Empty

            Return dgvActuators.SelectedCells(0).Value.ToString
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property SelectedActuatorRow As DataRow
        Get
            ' Works from selected whole rows, not cells, and casts each row's DataBoundItem to
            ' DataRowView. The actuator grid must therefore be bound to a DataView-backed source.
            ' With no full row selected, the result is Nothing.
            If dgvActuators.SelectedRows.Count = 0 Then Return Nothing
            Return DirectCast(dgvActuators.SelectedRows(0).DataBoundItem, DataRowView).Row
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property PipeSize As String
        Get
            ' A selected value of "-1" is treated the same as no selection, giving an empty
            ' string; PipeSizeValue gives 0 in the same cases.
            If cbxPipeSize.SelectedIndex < 0 OrElse cbxPipeSize.SelectedValue.ToString = "-1" Then Return String.Empty
            Return DirectCast(cbxPipeSize.SelectedItem, Data.LookupValue).DefaultDisplayText
        End Get
        Set(value As String)
            ' The loop does not stop at a match, so if several items share the display text, the
            ' last one ends up selected. With no match, the current selection stays.
            For Each item As Data.LookupValue In cbxPipeSize.Items
                If item.DefaultDisplayText = value Then cbxPipeSize.SelectedItem = item
            Next
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property PipeSizeValue As Integer
        Get
            If cbxPipeSize.SelectedIndex < 0 OrElse cbxPipeSize.SelectedValue.ToString = "-1" Then Return 0
            ' Returns the LookupValue's integer Value rather than its text. The setter below
            ' matches on that same Value.
            Return DirectCast(cbxPipeSize.SelectedItem, Data.LookupValue).Value
        End Get
        Set(value As Integer)
            For Each item As Data.LookupValue In cbxPipeSize.Items
                If item.Value = value Then cbxPipeSize.SelectedItem = item
            Next
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Flow As Double
        Get
            ' The typed text is parsed and then converted to internal units. The conversion
            ' depends on ApplicationMode, so the same number can convert differently for water and
            ' steam.
            Return DalvirixGlobals.Current.Units.ConvertFlowForInternal(Me.ParseTextBox(txtFlow), Me.ApplicationMode)
        End Get
        Set(value As Double)
            ' The setter writes the number as given, with two decimals (3.5 becomes "3.50"), and
            ' without the unit conversion the getter applies.
            txtFlow.Text = value.ToString("F2")
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property DifferentialPressure As Double
        Get
            ' Pressure conversion takes no application mode, unlike Flow. The setter again writes
            ' the raw number with two decimals.
            Return DalvirixGlobals.Current.Units.ConvertPressureForInternal(Me.ParseTextBox(txtDiffPressure))
        End Get
        Set(value As Double)
            txtDiffPressure.Text = value.ToString("F2")
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property OutletPressure As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertPressureForInternal(Me.ParseTextBox(txtOutletPressure))
        End Get
        Set(value As Double)
            txtOutletPressure.Text = value.ToString("F2")
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property CvKvs As Double
        Get
            ' The Cv or Kvs box is converted as a flow coefficient on read and written back
            ' unconverted with two decimals.
            Return DalvirixGlobals.Current.Units.ConvertFlowCoefficientForInternal(Me.ParseTextBox(txtCv))
        End Get
        Set(value As Double)
            txtCv.Text = value.ToString("F2")
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property CalculationsForm As frmCalculations
        Get
            Return mvarCalculationsForm
        End Get
        Set(value As frmCalculations)
            mvarCalculationsForm = value
        End Set
    End Property

#Region "Methods"

    ''' <summary>
    ''' LoadRegion runs only at run time. In the designer, DesignMode is True and the region data is
    ''' not loaded.
    ''' </summary>
    Private Sub uctWaterValveSelection_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            LoadRegion()
        End If
    End Sub

    Public Overrides Sub Initialize(formValveSizer As IValveSizerForm, scheduleManager As uctDalvirixSchedule)
        ' The base initialization runs first, so the form and schedule passed in are in place
        ' before anything below uses them.
        MyBase.Initialize(formValveSizer, scheduleManager)

        ' The imperial column property names are the default; a metric AM unit setting swaps in
        ' the matching "Metric" names.
        ValveBodySizeProperty = "ValveBodySize"
        ValveMaxTempProperty = "ValveMaxTemp"
        ActuatorValveCloseOffProperty = "ActuatorValveCloseOff"
        If DalvirixGlobals.Current.AmUnitType = DalvirixAmUnitType.Metric Then
            ValveBodySizeProperty = "ValveBodySizeMetric"
            ValveMaxTempProperty = "ValveMaxTempMetric"
            ActuatorValveCloseOffProperty = "ActuatorValveCloseOffMetric"
        End If

        ' The energy-modeling link is shown only in the AM region.
        lnkPivEnergyModeling.Visible = DalvirixGlobals.Current.Region = DalvirixRegion.AM

        ' The max-temperature column binds to the text form of the chosen property. For example,
        ' with metric units it binds to "ValveMaxTempMetricText".
        dgcMaxTemp.DataPropertyName = ValveMaxTempProperty & "Text"

        ' Updating the schedule starts disabled.
        btnUpdateSchedule.Enabled = False
        ValveSizer.FormatDataGridView(dgvValvesGroup)
        ValveSizer.FormatDataGridView(dgvValves)
        ' Cell selection on the valve grid is what SelectedValveMfgPartNumber relies on, since it
        ' reads SelectedCells rather than SelectedRows.
        dgvValves.SelectionMode = DataGridViewSelectionMode.CellSelect
        ValveSizer.FormatDataGridView(dgvActuators)
        dgvActuators.ScrollBars = ScrollBars.Both

        ' Each of the four input boxes gets a wrapper that validates its text as a Double. The
        ' wrapper variable is reused; it is not needed after construction.
        Dim wrapper As New Aldenor.Windows.Forms.SwTextboxWrapper(txtFlow, Aldenor.Windows.Forms.SwTextboxWrapper.SwTextboxValidationType.Double, -1)
        wrapper = New Aldenor.Windows.Forms.SwTextboxWrapper(txtDiffPressure, Aldenor.Windows.Forms.SwTextboxWrapper.SwTextboxValidationType.Double, -1)
        wrapper = New Aldenor.Windows.Forms.SwTextboxWrapper(txtOutletPressure, Aldenor.Windows.Forms.SwTextboxWrapper.SwTextboxValidationType.Double, -1)
        wrapper = New Aldenor.Windows.Forms.SwTextboxWrapper(txtCv, Aldenor.Windows.Forms.SwTextboxWrapper.SwTextboxValidationType.Double, -1)

        ' Positions the update button relative to the add button.
        ValveSizer.AdjustControlPositioning(btnUpdateSchedule, btnAddToSchedule)

        ' The medium texts are filled from translations before LoadValves. SelectedMedium and
        ' ApplicationMode compare against them and select by them, so they must hold these texts
        ' before those properties are used.
        WaterText = DalvirixTextTranslations.GetText("ScheduleTableName.Water", "")
        SteamText = DalvirixTextTranslations.GetText("ScheduleTableName.Steam", "")

        LoadValves()
    End Sub

#End Region

End Class
