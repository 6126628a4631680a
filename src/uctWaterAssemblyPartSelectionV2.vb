' Part of a user control that selects water assembly parts, combining valve and actuator choices
' on one surface. Its fields declare the grids, labels, buttons and combo boxes, and hold shared
' state: bitmask ignore values, a Cv input timer and flags, dictionaries of valve and actuator
' combo boxes keyed by string, the valve table and the valve and actuator data views, all exposed
' through designer-hidden properties. SelectedMedium turns the medium combo box's selected text
' into a ValveMedium by comparing it with WaterText and SteamText. ApplicationMode builds on
' SelectedMedium and cbxApplication to read or set the application mode. WaterText and SteamText
' must therefore be assigned before either property is read or set, or no medium item can match
' them.
Imports Aldenor.Data.SqlServer
Imports Aldenor.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.ComponentModel
Imports Dalvirix.Calculations.Valves
Imports Dalvirix.Calculations.Waterside
Imports System.Drawing.Printing
Imports Dalvirix.Calculations.Actuators

Partial Public Class uctWaterAssemblyPartSelectionV2
    Inherits DalvirixPartSelector

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses on event methods bind to whichever control
    ''' instance the field currently holds; assigning a new control to the field moves those
    ''' bindings to it.
    ''' </summary>
    Friend WithEvents btnAddAssemblyManually As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents btnClearActuatorSelection As System.Windows.Forms.Button
    Friend WithEvents btnClearValveSelection As System.Windows.Forms.Button
    Friend WithEvents dgcActuatorPartNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcActuatorTorqueForce As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcControl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcProtection As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAssemblyListPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblValveTypes As System.Windows.Forms.Label
    Friend WithEvents lblApplicationParameters As System.Windows.Forms.Label
    Friend WithEvents lblValveSelection As System.Windows.Forms.Label
    Friend WithEvents lblActuatorParameters As System.Windows.Forms.Label
    Friend WithEvents dgcValveType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPattern As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcBodyRating As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMaxTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTrim As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnQuickQuote As System.Windows.Forms.Button
    Friend WithEvents colValveTypeSort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValvePatternSort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValveRatingSort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValveMaxTempSort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValveTrimSort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblCharacterizingDisc As System.Windows.Forms.Label
    Friend WithEvents btnCalcDifferentialPressureS2 As System.Windows.Forms.Button
    Friend WithEvents lblFlowUnitsS2 As System.Windows.Forms.Label
    Friend WithEvents lblCvUnitsS2 As System.Windows.Forms.Label
    Friend WithEvents lblDiffPressureUnitsS2 As System.Windows.Forms.Label
    Friend WithEvents btnCalcFlowS2 As System.Windows.Forms.Button
    Friend WithEvents txtCvS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDiffPressureS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFlowS2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDifferentialPressureS2 As System.Windows.Forms.Label
    Friend WithEvents lblFlowS2 As System.Windows.Forms.Label
    Friend WithEvents cbxMediumS2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblMediumS2 As System.Windows.Forms.Label
    Friend WithEvents lblSequence2 As System.Windows.Forms.Label
    Friend WithEvents lblSequence1 As System.Windows.Forms.Label
    Friend WithEvents lblSteamDisclaimer As System.Windows.Forms.Label
    Friend WithEvents cbxFailPosition As System.Windows.Forms.ComboBox
    Friend WithEvents lblFailPosition As System.Windows.Forms.Label
    Friend WithEvents grpValveParameters As System.Windows.Forms.GroupBox
    Friend WithEvents lblValveParameters As System.Windows.Forms.Label
    Friend WithEvents lblActuatorSelection As System.Windows.Forms.Label
    Friend WithEvents grpActuatorParameters As System.Windows.Forms.GroupBox
    Friend WithEvents lblTemperatureSensorWells As System.Windows.Forms.Label

    ''' <summary>
    ''' Display strings for the two media; SelectedMedium and ApplicationMode match and assign
    ''' cbxMedium items against these, so they must equal the item text exactly.
    ''' </summary>
    Private mvarWaterText, mvarSteamText, mvarCvInputChangedType As String
    Private mvarPreviouslySelectedActuator As String = String.Empty
    ''' <summary>
    ''' These bit masks start at 0, so no bits are set until a caller assigns them through the
    ''' matching Ignore properties.
    ''' </summary>
    Private mvarIgnoreValveFilter, mvarIgnoreValveGroup, mvarIgnoreActuatorFilter, mvarIgnoreEffectiveDpv As Integer
    ''' <summary>
    ''' All three flags start False; IgnoreValveSelectionChanged has no property wrapper, so only
    ''' code inside the class can change it.
    ''' </summary>
    Private mvarIgnoreCvInputChanges, mvarCvInputChanged, IgnoreValveSelectionChanged As Boolean
    ''' <summary>
    ''' Declared without New, so it stays Nothing until some code creates and assigns a timer.
    ''' </summary>
    Private mvarCvInputChangedTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' The three collections are created along with the control, so their properties return an
    ''' empty collection rather than Nothing unless a caller replaces them.
    ''' </summary>
    Private mvarValveComboBoxes As New Dictionary(Of String, ComboBox)
    Private mvarActuatorComboBoxes As New Dictionary(Of String, ComboBox)
    Private mvarAutoSelectedComboBoxes As New List(Of String)
    ''' <summary>
    ''' The valve table and both data views start as Nothing and get a value only through their
    ''' properties.
    ''' </summary>
    Private mvarValves As ValveTable
    Private mvarValvesDataView, mvarActuatorsDataView As DataView

    ''' <summary>
    ''' Runs InitializeComponent before anything else, so the designer-built controls exist before
    ''' any property here reads them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Auto-implemented, and Nothing until a caller assigns a list.
    ''' </summary>
    Public Property PreselectionItems As ValvePreselectionItemList

    ''' <summary>
    ''' Fixed value: every instance reports WaterAssembly, whatever its current medium or
    ''' application mode.
    ''' </summary>
    Public Overrides ReadOnly Property PartSelectionType As DalvirixPartSelectionType
        Get
            Return DalvirixPartSelectionType.WaterAssembly
        End Get
    End Property

#Region "  Properties  "
    ''' <summary>
    ''' needs to be localized child properties.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property WaterText() As String
        Get
            Return mvarWaterText
        End Get
        Set(ByVal Value As String)
            mvarWaterText = Value
        End Set
    End Property

    ''' <summary>
    ''' needs to be localized child properties.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property SteamText() As String
        Get
            Return mvarSteamText
        End Get
        Set(ByVal Value As String)
            mvarSteamText = Value
        End Set
    End Property

    ''' <summary>
    ''' Checks filter on valve selection.
    ''' Each bit represents a filter.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IgnoreValveFilter() As Integer
        Get
            Return mvarIgnoreValveFilter
        End Get
        Set(ByVal Value As Integer)
            mvarIgnoreValveFilter = Value
        End Set
    End Property

    ''' <summary>
    ''' Checks filter on valve selection.
    ''' Each bit represents a filter.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IgnoreValveGroup() As Integer
        Get
            Return mvarIgnoreValveGroup
        End Get
        Set(ByVal Value As Integer)
            mvarIgnoreValveGroup = Value
        End Set
    End Property

    ''' <summary>
    ''' Checks filter on actuator selection.
    ''' Each bit represents a filter.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IgnoreActuatorFilter() As Integer
        Get
            Return mvarIgnoreActuatorFilter
        End Get
        Set(ByVal Value As Integer)
            mvarIgnoreActuatorFilter = Value
        End Set
    End Property

    ''' <summary>
    ''' Each bit represents a filter.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IgnoreEffectiveDpv() As Integer
        Get
            Return mvarIgnoreEffectiveDpv
        End Get
        Set(ByVal Value As Integer)
            mvarIgnoreEffectiveDpv = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain backing-field flag with no side effects on set; it starts False.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IgnoreCvInputChanges() As Boolean
        Get
            Return mvarIgnoreCvInputChanges
        End Get
        Set(ByVal Value As Boolean)
            mvarIgnoreCvInputChanges = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter hands out the live dictionary, so entries a caller adds or removes change the
    ''' control's own map; the setter swaps the reference, leaving anyone holding the old dictionary
    ''' with an instance the control no longer uses.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property ValveComboBoxes() As System.Collections.Generic.Dictionary(Of String, ComboBox)
        Get
            Return mvarValveComboBoxes
        End Get
        Set(ByVal value As System.Collections.Generic.Dictionary(Of String, ComboBox))
            mvarValveComboBoxes = value
        End Set
    End Property
    ''' <summary>
    ''' Auto-implemented string properties with no logic of their own; each is Nothing until
    ''' assigned.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property ValveBodySizeProperty() As String
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property ValveMaxTempProperty() As String
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property ActuatorValveCloseOffProperty() As String
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property ActuatorComboBoxes() As System.Collections.Generic.Dictionary(Of String, ComboBox)
        Get
            Return mvarActuatorComboBoxes
        End Get
        Set(ByVal Value As System.Collections.Generic.Dictionary(Of String, ComboBox))
            mvarActuatorComboBoxes = Value
        End Set
    End Property

    ''' <summary>
    ''' Same sharing rule as the dictionaries: callers get the live list, and assigning replaces the
    ''' instance the control keeps.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property AutoSelectedComboBoxes() As List(Of String)
        Get
            Return mvarAutoSelectedComboBoxes
        End Get
        Set(ByVal value As List(Of String))
            mvarAutoSelectedComboBoxes = value
        End Set
    End Property

    ''' <summary>
    ''' Holds whatever ValveTable the caller assigns; nothing here loads or checks it.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property Valves() As ValveTable
        Get
            Return mvarValves
        End Get
        Set(ByVal Value As ValveTable)
            mvarValves = Value
        End Set
    End Property

    ''' <summary>
    ''' ValveDataView and ActuatorsDataView return the view objects themselves, so a caller changing
    ''' a view's RowFilter or Sort affects every other reader of that view.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property ValveDataView() As System.Data.DataView
        Get
            Return mvarValvesDataView
        End Get
        Set(ByVal Value As System.Data.DataView)
            mvarValvesDataView = Value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property ActuatorsDataView() As System.Data.DataView
        Get
            Return mvarActuatorsDataView
        End Get
        Set(ByVal Value As System.Data.DataView)
            mvarActuatorsDataView = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes cbxMedium by matching item text, not by position, so the order of items in
    ''' the combo box does not matter.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property SelectedMedium() As ValveMedium
        Get
            ' Guards the ToString call below: with no selection SelectedItem is Nothing, so a
            ' negative index returns Unknown before that call.
            If cbxMedium.SelectedIndex < 0 Then Return ValveMedium.Unknown

            ' Cases are tried in order, so if WaterText and SteamText held the same text, Water
            ' would win. An item whose text matches SteamText alone returns Steam, and any other
            ' text returns Unknown.
            Select Case cbxMedium.SelectedItem.ToString
                Case WaterText
                    Return ValveMedium.Water
                Case SteamText
                    Return ValveMedium.Steam
                Case Else
                    Return ValveMedium.Unknown
            End Select
        End Get
        Set(ByVal value As ValveMedium)
            ' Unknown and any other value clear the selection by setting the index to -1, which
            ' the getter then reads back as Unknown.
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

    ''' <summary>
    ''' Derived from SelectedMedium and the application choice rather than stored, so it follows the
    ''' current combo box state.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property ApplicationMode() As ValveApplicationMode
        Get
            Select Case SelectedMedium
                Case ValveMedium.Water
                    ' Water splits into two modes on IsPressureIndependent; steam has no such
                    ' split.
                    If IsPressureIndependent Then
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
        Set(ByVal Value As ValveApplicationMode)
            ' The medium is assigned before the application, so any change handler on cbxMedium
            ' runs while cbxApplication still holds its old selection.
            ' ValveApplicationMode.Unknown and any other value match no case and leave both combo
            ' boxes untouched.
            Select Case Value
                Case ValveApplicationMode.Water
                    cbxMedium.SelectedItem = WaterText
                    ' Plain water and steam both clear the application index, so an earlier
                    ' application choice does not carry over into these modes.
                    cbxApplication.SelectedIndex = -1

                Case ValveApplicationMode.Steam
                    cbxMedium.SelectedItem = SteamText
                    cbxApplication.SelectedIndex = -1

                Case ValveApplicationMode.PressureIndependent
                    cbxMedium.SelectedItem = WaterText
                    ' The typed loop variable casts each item to LookUpValue, so an item of
                    ' another type would throw InvalidCastException. The first item whose Value is
                    ' 2 is selected and the search stops there; if none matches, cbxApplication
                    ' keeps its previous selection while the medium is still set to water.
                    For Each sa As Aldenor.Dalvirix.Data.LookUpValue In cbxApplication.Items
                        If sa.Value = 2 Then
                            cbxApplication.SelectedItem = sa
                            Exit For
                        End If
                    Next
            End Select
        End Set
    End Property
#End Region

End Class
