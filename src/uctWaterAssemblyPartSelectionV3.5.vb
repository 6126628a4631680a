' Drives a Windows Forms control for choosing a valve and a matching actuator for a water, steam
' or pressure-independent application. Initialize, called from outside, stores data property names
' and translated medium and unit texts, formats the three grids, attaches numeric validation to
' the main input boxes, positions buttons and labels, and finally calls LoadValves, which builds,
' sorts and filters the valve table and subscribes to its view changes. The Load handler then runs
' LoadRegion, which builds the dropdowns and valve-type checkboxes from those stored texts and
' names, so Initialize has to run before Load. The remaining properties turn combo box, grid and
' text box state into typed values, converting units to internal ones on read.
#Region "Imports"

Imports System.ComponentModel
Imports System.Web
Imports Aldenor.Dalvirix.Data
Imports Aldenor.IO
Imports Aldenor.Reporting
Imports Aldenor.Types
Imports Aldenor.Windows.Forms

#End Region

Partial Public Class uctWaterAssemblyPartSelectionV3
  Inherits DalvirixPartSelector


#Region "Properties"

#Region "Constants"

  ''' <summary>
  ''' Translated flow-unit caption, filled in Initialize and added as an item of cbxFlowUnits.
  ''' </summary>
  Public Property FlowLsText As String

  ''' <summary>
  ''' Translated pressure-unit captions, filled in Initialize and added as the items of
  ''' cbxPressureUnits.
  ''' </summary>
  Public Property PressureKpaText As String
  Public Property PressureBarText As String

#End Region

#Region "Filtering"

  Public Property IgnoreValveFilter As Integer
  Public Property IgnoreValveGroup As Integer
  Public Property IgnoreActuatorFilter As Integer
  Public Property IgnoreEffectiveDpv As Integer

#End Region

#Region "Light Touch"

  Public Property SixWayTypeOnlySelected As Boolean

  Public Property IgnoreCvInputChanges As Boolean

#End Region

#Region "Valve Selection"

  ''' <summary>
  ''' Data property name for body size, set in Initialize and passed to LoadDropDownFromEnumeration
  ''' to fill cbxBodySize, so it must be assigned before InitializeDropDowns runs.
  ''' </summary>
  Public Property ValveBodySizeProperty As String

  ''' <summary>
  ''' Max-temperature property name; Initialize also binds dgcMaxTemp to this name with "Text"
  ''' appended.
  ''' </summary>
  Public Property ValveMaxTempProperty As String

#End Region

#Region "Actuator Selection"

  ''' <summary>
  ''' Close-off property name used to fill cbxCloseOff.
  ''' </summary>
  Public Property ActuatorValveCloseOffProperty As String

#End Region

#Region "Data"

  ''' <summary>
  ''' Valve Lookup Table
  ''' </summary>
  Public Property Valves As ValveTable

  ''' <summary>
  ''' Data view for filtered results
  ''' </summary>
  Public Property ValveDataView As DataView

  ''' <summary>
  ''' Data view for filtered results
  ''' </summary>
  Public Property ActuatorsDataView As DataView

#End Region

#Region "User Interface"

  ''' <summary>
  ''' Maps the medium combo to ValveMedium by comparing the selected item with the translated
  ''' WaterText and SteamText, so the match follows the current language; no selection or any other
  ''' item gives Unknown.
  ''' </summary>
  Public Property SelectedMedium As ValveMedium
    Get
      If cbxMedium.SelectedIndex < 0 Then
        Return ValveMedium.Unknown
      End If

      Dim strKey As String = cbxMedium.SelectedItem.ToString()

      If strKey = WaterText Then
        Return ValveMedium.Water
      ElseIf strKey = SteamText Then
        Return ValveMedium.Steam
      End If

      Return ValveMedium.Unknown

    End Get
    Set(value As ValveMedium)

      Select Case value
        Case ValveMedium.Water
          cbxMedium.SelectedItem = WaterText
        Case ValveMedium.Steam
          cbxMedium.SelectedItem = SteamText
        Case Else
          ' Unknown, or any value other than Water and Steam, clears the selection.
          cbxMedium.SelectedIndex = -1
      End Select

    End Set
  End Property

  ''' <summary>
  ''' Combines both combos: water counts as PressureIndependent only when IsPressureIndependent
  ''' holds, while steam ignores the application combo.
  ''' </summary>
  Public Property ApplicationMode As ValveApplicationMode
    Get
      Select Case SelectedMedium
        Case ValveMedium.Water
          If IsPressureIndependent = True Then
            Return ValveApplicationMode.PressureIndependent
          End If
          Return ValveApplicationMode.Water
        Case ValveMedium.Steam
          Return ValveApplicationMode.Steam
        Case ValveMedium.Unknown
          Return ValveApplicationMode.Unknown
      End Select
    End Get
    Set(value As ValveApplicationMode)
      ' Water and Steam clear the application selection, which makes IsPressureIndependent false;
      ' PressureIndependent forces water and selects the application item with value 2, the same
      ' value IsPressureIndependent tests. Other values change nothing. Once InitializeDropDowns
      ' has attached its handlers, a selection that actually changes here raises
      ' cbxValves_SelectedIndexChanged.
      Select Case value
        Case ValveApplicationMode.Water
          cbxMedium.SelectedItem = WaterText
          cbxApplication.SelectedIndex = -1
        Case ValveApplicationMode.Steam
          cbxMedium.SelectedItem = SteamText
          cbxApplication.SelectedIndex = -1
        Case ValveApplicationMode.PressureIndependent
          cbxMedium.SelectedItem = WaterText
          For Each item As LookUpValue In cbxApplication.Items
            If item.Value = 2 Then
              cbxApplication.SelectedItem = item
              Exit For
            End If
          Next
      End Select
    End Set
  End Property

  ''' <summary>
  ''' Derived from ApplicationMode, so it follows both the medium and application combos; no medium
  ''' gives Unknown.
  ''' </summary>
  Public ReadOnly Property ScheduleTableName() As ScheduleTableName
    Get
      Select Case ApplicationMode
        Case ValveApplicationMode.PressureIndependent
          Return ScheduleTableName.PressureIndependent
        Case ValveApplicationMode.Steam
          Return ScheduleTableName.Steam
        Case ValveApplicationMode.Water
          Return ScheduleTableName.Water
        Case Else
          Return ScheduleTableName.Unknown
      End Select
    End Get
  End Property

  Public ReadOnly Property SelectedControl() As ActuatorControl
    Get
      Return ActuatorControl.Unknown
    End Get
  End Property

  ''' <summary>
  ''' True only in the EU region when exactly one valve type is checked and it is the butterfly
  ''' control or butterfly shut-off type.
  ''' </summary>
  Public ReadOnly Property ButterflyValveTypeOnlyEu As Boolean
    Get
      Return DalvirixGlobals.Current.Region = DalvirixRegion.EU AndAlso CountOfSelectedValveTypes = 1 AndAlso (ButterflyControlSelected _
        Or ButterflyShutOffSelected)
    End Get
  End Property

  ''' <summary>
  ''' Each of these TypeOnly properties is true only when exactly one valve type is checked and it
  ''' is the named one; with two or more types checked they are all false.
  ''' </summary>
  Public ReadOnly Property GlobeValveTypeOnly As Boolean
    Get
      Return CountOfSelectedValveTypes = 1 AndAlso GlobeValveTypeSelected
    End Get
  End Property

  Public ReadOnly Property SixWayCcvValveTypeOnly As Boolean
    Get
      Return CountOfSelectedValveTypes = 1 AndAlso SixWayCcvTypeSelected
    End Get
  End Property

  Public ReadOnly Property PiqcvValveTypeOnly As Boolean
    Get
      Return CountOfSelectedValveTypes = 1 AndAlso PiqcvTypeSelected
    End Get
  End Property

  Public ReadOnly Property PiflvValveTypeOnly As Boolean
    Get
      Return CountOfSelectedValveTypes = 1 AndAlso PiflvTypeSelected
    End Get
  End Property

  Public ReadOnly Property Pi6wccvValveTypeOnly As Boolean
    Get
      Return CountOfSelectedValveTypes = 1 AndAlso Pi6wccvTypeSelected
    End Get
  End Property

  Public ReadOnly Property NoValveTypesSelected As Boolean
    Get
      Return CountOfSelectedValveTypes = 0
    End Get
  End Property

  ''' <summary>
  ''' Pressure independence is read from the application combo's SelectedValue, compared as text
  ''' with 2; no selection gives False. E.g. a SelectedValue of 2 becomes "2", equal to "2", so the
  ''' result is True.
  ''' </summary>
  Public ReadOnly Property IsPressureIndependent As Boolean
    Get
      If cbxApplication.SelectedIndex < 0 Then
        Return False
      End If
      Return cbxApplication.SelectedValue.ToString = (2).ToString
    End Get
  End Property

  Public Property WasPressureIndependent As Boolean

#End Region

#Region "Valve Results"

  ''' <summary>
  ''' Return Selected Valve Part Number
  ''' </summary>
  ''' <returns>Valve Part Number</returns>
  Public ReadOnly Property SelectedValveMfgPartNumber As String
    Get
      ' Only the first selected cell is read; Initialize puts this grid into cell selection so a
      ' single cell carries the choice.
      If dgvValves.SelectedCells.Count = 0 Then
        Return String.Empty
      End If
      Dim objSelectedCell As DataGridViewCell = dgvValves.SelectedCells(0)
      If objSelectedCell.Value Is Nothing Then
        Return String.Empty
      End If
      Dim strValvePart As String = objSelectedCell.Value.ToString
      ' The grid's select placeholder text counts as no selection.
      If strValvePart = DalvirixTable.SelectText Then
        Return String.Empty
      End If
      ' If the delimiter search returns text, that is the part number; if it returns empty, the
      ' whole cell text is used unless it contains a comma, which gives empty. E.g. a cell "ABC12"
      ' with no brackets and no comma returns "ABC12".
      Dim strPartNumber As String = SwString.StrFindInsideDelimiters(strValvePart, "[", "]")
      If strPartNumber = String.Empty AndAlso Not strValvePart.Contains(",") Then
        Return strValvePart
      ElseIf strPartNumber <> String.Empty Then
        Return strPartNumber
      End If
      Return String.Empty
    End Get
  End Property

  ''' <summary>
  ''' The rating comes from the header of the selected cell's column, not from the cell value, so
  ''' each column stands for one rating; no selection or an empty cell gives 0.
  ''' </summary>
  Public ReadOnly Property SelectedValveCvRating As Double
    Get
      If dgvValves.SelectedCells.Count = 0 Then
        Return 0
      End If
      Dim objSelectedCell As DataGridViewCell = dgvValves.SelectedCells(0)
      If objSelectedCell.Value Is Nothing Then
        Return 0
      End If
      Dim objColumn As DataGridViewColumn = dgvValves.Columns(objSelectedCell.ColumnIndex)
      ' GetValueFromHeaderText always returns US units
      Return Valves.GetValueFromHeaderText(objColumn.HeaderText)
    End Get
  End Property

  ''' <summary>
  ''' Looks the row up by both part number and column rating, so the same part number under
  ''' different columns yields different rows; Nothing when no part number can be read.
  ''' </summary>
  Public ReadOnly Property SelectedValveRow As DataRow
    Get
      Dim strPartNumber As String = SelectedValveMfgPartNumber
      If strPartNumber = String.Empty Then
        Return Nothing
      End If
      Return Valves.GetValveRow(strPartNumber, SelectedValveCvRating)
    End Get
  End Property

#End Region

#Region "Actuator Results"

  ''' <summary>
  ''' Return Selected Actuator Part Number
  ''' </summary>
  ''' <returns>Actuator Part Number</returns>
  Public ReadOnly Property SelectedActuatorMfgPartNumber As String
    Get
      ' Unlike the valve grid, the actuator cell text is returned whole, with no bracket or comma
      ' handling.
      If dgvActuators.SelectedCells.Count = 0 Then
        Return String.Empty
      End If
      Dim objSelectedCell As DataGridViewCell = dgvActuators.SelectedCells(0)
      If objSelectedCell.Value Is Nothing Then
        Return String.Empty
      End If
      Return objSelectedCell.Value.ToString
    End Get
  End Property

  ''' <summary>
  ''' Return Selected Actuator Row
  ''' </summary>
  ''' <returns>Row of Actuator Table for currently-selected actuator</returns>
  Public ReadOnly Property SelectedActuatorRow As DataRow
    Get
      ' Depends on a whole row being selected; a selection with no full row gives Nothing.
      If dgvActuators.SelectedRows.Count = 0 Then
        Return Nothing
      End If
      Dim objSelectedRow As DataGridViewRow = dgvActuators.SelectedRows(0)
      ' DirectCast throws unless the grid is bound so that each row's bound item is a DataRowView.
      Dim oDataRowView As DataRowView = DirectCast(objSelectedRow.DataBoundItem, DataRowView)
      Return oDataRowView.Row
    End Get
  End Property

#End Region

#Region "Form Results"

  ''' <summary>
  ''' Reads the text box and converts from display units to internal ones, passing ApplicationMode
  ''' because flow conversion depends on the mode. The setter writes the value as given with two
  ''' decimals and no conversion, e.g. 3.14159 shows as "3.14".
  ''' </summary>
  Public Property Flow As Double
    Get
      Return DalvirixGlobals.Current.Units.ConvertFlowForInternal(Me.ParseTextBox(txtFlow), Me.ApplicationMode)
    End Get
    Set(value As Double)
      txtFlow.Text = value.ToString("F2")
    End Set
  End Property

  ''' <summary>
  ''' Same conversion as Flow, for the second flow box.
  ''' </summary>
  Public Property FlowS2 As Double
    Get
      Return DalvirixGlobals.Current.Units.ConvertFlowForInternal(Me.ParseTextBox(txtFlowS2), Me.ApplicationMode)
    End Get
    Set(value As Double)
      txtFlowS2.Text = value.ToString("F2")
    End Set
  End Property

  ''' <summary>
  ''' Pressure conversion takes no mode, unlike flow; the setter again writes the value unconverted
  ''' with two decimals.
  ''' </summary>
  Public Property DifferentialPressure As Double
    Get
      Return DalvirixGlobals.Current.Units.ConvertPressureForInternal(Me.ParseTextBox(txtDiffPressure))
    End Get
    Set(value As Double)
      txtDiffPressure.Text = value.ToString("F2")
    End Set
  End Property

  Public Property DifferentialPressureS2 As Double
    Get
      Return DalvirixGlobals.Current.Units.ConvertPressureForInternal(Me.ParseTextBox(txtDiffPressureS2))
    End Get
    Set(value As Double)
      txtDiffPressureS2.Text = value.ToString("F2")
    End Set
  End Property

  Public Property OutletPressure As Double
    Get
      Return DalvirixGlobals.Current.Units.ConvertPressureForInternal(Me.ParseTextBox(txtOutletPressure))
    End Get
    Set(value As Double)
      txtOutletPressure.Text = value.ToString("F2")
    End Set
  End Property

  ''' <summary>
  ''' Converts the Cv/Kvs box to the internal flow coefficient; the setter writes the raw value with
  ''' two decimals.
  ''' </summary>
  Public Property CvKvs As Double
    Get
      Return DalvirixGlobals.Current.Units.ConvertFlowCoefficientForInternal(Me.ParseTextBox(txtCv))
    End Get
    Set(value As Double)
      txtCv.Text = value.ToString("F2")
    End Set
  End Property

  Public Property CvKvsS2 As Double
    Get
      Return DalvirixGlobals.Current.Units.ConvertFlowCoefficientForInternal(Me.ParseTextBox(txtCvS2))
    End Get
    Set(value As Double)
      txtCvS2.Text = value.ToString("F2")
    End Set
  End Property

  ''' <summary>
  ''' Reset to Nothing each time LoadRegion runs.
  ''' </summary>
  Public Property CalculationsForm As frmCalculations

#End Region

#End Region

#Region "Methods"

#Region "Form Methods"

  ''' <summary>
  ''' Initialize Form
  ''' </summary>
  Private Sub uctWaterValveSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Skipped in the designer so LoadRegion, which reads globals and translations, runs only at
    ' run time.
    If Not Me.DesignMode Then
      LoadRegion()
    End If
  End Sub

  Public Overrides Sub Initialize(formValveSizer As IValveSizerForm, scheduleManager As uctDalvirixSchedule)
    MyBase.Initialize(formValveSizer, scheduleManager)
    ' These names must be set before the Load handler's InitializeDropDowns passes them to
    ' LoadDropDownFromEnumeration.
    ValveBodySizeProperty = "ValveBodySize"
    ValveMaxTempProperty = "ValveMaxTemp"
    ActuatorValveCloseOffProperty = "ActuatorValveCloseOff"
    ' Binds the max-temperature column to the text variant of the property, here
    ' "ValveMaxTempText".
    dgcMaxTemp.DataPropertyName = ValveMaxTempProperty & "Text"
    btnUpdateSchedule.Enabled = False
    ValveSizer.FormatDataGridView(dgvValvesGroup)
    ValveSizer.FormatDataGridView(dgvValves)
    ' Cell selection is required because the selected cell's column gives the Cv rating and its
    ' text gives the part number.
    dgvValves.SelectionMode = DataGridViewSelectionMode.CellSelect

    ValveSizer.FormatDataGridView(dgvActuators)
    ' To avoid wide columns on expand
    dgvActuators.ScrollBars = ScrollBars.Both
    ' Input Validation
    Dim objWrapper As New SwTextboxWrapper(txtFlow, SwTextboxWrapper.SwTextboxValidationType.Double, -1)
    ' The same variable is reassigned for each box; each wrapper is created for its text box and
    ' not used again here.
    objWrapper = New SwTextboxWrapper(txtDiffPressure, SwTextboxWrapper.SwTextboxValidationType.Double, -1)
    objWrapper = New SwTextboxWrapper(txtOutletPressure, SwTextboxWrapper.SwTextboxValidationType.Double, -1)
    objWrapper = New SwTextboxWrapper(txtCv, SwTextboxWrapper.SwTextboxValidationType.Double, -1)

    ' Get Text
    WaterText = DalvirixTextTranslations.GetText("ScheduleTableName.Water", "") ' Water
    ' These texts become combo items and the comparison keys of SelectedMedium, so they must be
    ' loaded before InitializeDropDowns.
    SteamText = DalvirixTextTranslations.GetText("ScheduleTableName.Steam", "") ' Steam
    FlowM3hText = DalvirixTextTranslations.GetText("lblFlowUnitsM3h", "") 'm3/hr
    FlowLhText = DalvirixTextTranslations.GetText("lblFlowUnitsLh", "") 'L/hr
    FlowLmText = DalvirixTextTranslations.GetText("lblFlowUnitsLm", "") 'L/min
    FlowLsText = DalvirixTextTranslations.GetText("lblFlowUnitsLs", "") 'L/s
    PressureKpaText = DalvirixTextTranslations.GetText("lblPressureUnitsKpa", "") 'kPa
    PressureBarText = DalvirixTextTranslations.GetText("lblPressureUnitsBar", "") 'bar

    ' Places the update button 6 pixels right of the add button.
    btnUpdateSchedule.Location = New Point(btnAddToSchedule.Location.X + btnAddToSchedule.Size.Width + 6, btnUpdateSchedule.Location.Y)
    ' Clear buttons are right-aligned 10 pixels inside the right edge of the
    ' application-parameters group; e.g. a group at X 12 and 800 wide with a 75-wide button gives
    ' X 727.
    btnClearForm.Location = New Point(GetFarRightLocation() - btnClearForm.Size.Width - 10, btnClearForm.Location.Y)
    btnClearValveSelection.Location = New Point(GetFarRightLocation() - btnClearValveSelection.Size.Width - 10, btnClearValveSelection.Location.Y)
    btnClearActuatorSelection.Location = New Point(GetFarRightLocation() - btnClearActuatorSelection.Size.Width - 10, btnClearActuatorSelection.Location.Y)

    ' Pattern and application controls follow the valve-types label in one row: labels 1 pixel
    ' lower and combos 2 pixels higher than it, 20 pixels between pairs and 5 between label and
    ' combo.
    lblPattern.Location = New Point(lblValveTypes.Location.X + lblValveTypes.Width + 20, lblValveTypes.Location.Y + 1)
    cbxPattern.Location = New Point(lblPattern.Location.X + lblPattern.Width + 5, lblValveTypes.Location.Y - 2)

    lblApplication.Location = New Point(cbxPattern.Location.X + cbxPattern.Width + 20, lblValveTypes.Location.Y + 1)
    cbxApplication.Location = New Point(lblApplication.Location.X + lblApplication.Width + 5, lblValveTypes.Location.Y - 2)

    dgcActuatorPartNumber.SetPdfDelegate(AddressOf ActuatorHasPdf)
    ' A fixed width of 150 replaces auto sizing for the part-number column.
    dgcActuatorPartNumber.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
    dgcActuatorPartNumber.Width = 150

    ' Temporarily disabling non-spring return operating mode (and "no selection" option)
    lblOperatingMode.Visible = False
    cbxOperatingMode.Visible = False

    ' Loaded last, after the grids have been formatted.
    LoadValves()
  End Sub

  ''' <summary>
  ''' Right edge, in the parent's coordinates, of the application-parameters group; used to
  ''' right-align the clear buttons.
  ''' </summary>
  Public Function GetFarRightLocation() As Integer
    Return grpApplicationParameters.Location.X + grpApplicationParameters.Size.Width
  End Function

#End Region

#Region "Custom Form UI"

  Private Sub LoadRegion()
    ' Wheel handlers are attached before the preselection controls exist; those are checkboxes,
    ' pictures and labels, which this hook skips anyway.
    Me.FixMouseWheelEvents(Me)
    InitializeDropDowns()

    InitializeValvePreselection()
    ConfigureApplicationMode(False, False)
    ' Handle Regions
    Dim currentRegion As DalvirixRegion = DalvirixGlobals.Current.Region

    Select Case currentRegion
      Case DalvirixRegion.AP
        ' In AP the torque/force column is removed from the actuator grid; EU and other regions
        ' keep it.
        dgvActuators.Columns.Remove(dgcActuatorTorqueForce)
      Case DalvirixRegion.EU
    End Select

    ' Cv labels join the Cv/Kvs unit text with the translated m3/h caption.
    lblCvUnits.Text = DalvirixGlobals.Current.CvKvsUnitsText & " " & DalvirixTextTranslations.GetText("lblFlowUnitsM3h", "")
    lblCvUnitsS2.Text = DalvirixGlobals.Current.CvKvsUnitsText & " " & DalvirixTextTranslations.GetText("lblFlowUnitsM3h", "")
    lblDiffPressureUnitsS2.Text = DalvirixGlobals.Current.PressureUnitsText
    lblOutletPressureUnits.Text = DalvirixGlobals.Current.PressureUnitsText

    ' The second-set flow label always uses water units, matching cbxMediumS2, which offers only
    ' water.
    lblFlowUnitsS2.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)

    ' Safety function is hidden in AP; running time and leakage rate show only in EU.
    ValveSizer.SetControlsVisible(New Control() {lblSafetyFunction, cbxSafetyFunction}, Not currentRegion = DalvirixRegion.AP)
    ValveSizer.SetControlsVisible(New Control() {lblCondRecommendedKey, pnlCondRecommendedColor}, True)
    ValveSizer.SetControlsVisible(New Control() {lblRunningTime, cbxRunningTime, lblLeakageRate, cbxLeakageRate}, currentRegion = DalvirixRegion.EU)
    CalculationsForm = Nothing
  End Sub

  ''' <summary>
  ''' Load Valve Table for Calculations
  ''' </summary>
  Private Sub LoadValves()
    Dim strMessage As String
    DalvirixGlobals.WriteLine("Load Valves", 0)
    strMessage = String.Empty
    ' Grid selection events are suppressed while columns are cleared and the table is rebuilt.
    dgvValves.IgnoreSelectionChanged = True
    dgvValves.Columns.Clear()
    ' The constructor reports failure through strMessage; a non-empty message is shown and loading
    ' stops, leaving Valves unsorted, unfiltered and without handlers.
    Valves = New ValveTable(strMessage)
    If strMessage <> String.Empty Then
      DalvirixMessageBox.ShowError(strMessage)
      Exit Sub
    End If

    ' Sorted by group key, then ascending Cv rating, before the first filter runs.
    Valves.SetSorting("ValveGroupKey ASC, ValveCvRating ASC")
    FilterValves()
    ' Handlers are attached after the first FilterValves, so changes from that initial filter
    ' don't reach them.
    AddHandler Valves.ValveApplicationDataViewChanged, AddressOf Me.ValvesApplicationDataView_Changed
    AddHandler Valves.ValveDataView.ListChanged, AddressOf Me.ValveDataView_Changed

  End Sub

#End Region

#Region "Valve Preselection"

  ''' <summary>
  ''' Group Valve Table for Preselection of Body Style
  ''' </summary>
  Public Sub InitializeValvePreselection()
    ' Images come from the Resources folder under the application path, in an EU or AP subfolder
    ' for those regions and the folder itself otherwise.
    Dim strFolder As String = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\"
    Select Case DalvirixGlobals.Current.Region
      Case DalvirixRegion.EU
        strFolder &= "EU\"
      Case DalvirixRegion.AP
        strFolder &= "AP\"
    End Select
    Dim ltValues As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodyStyle", DalvirixGlobals.Current.Region)
    If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
      ' Order PICVs at the top
      Dim pressureIndependent As LookUpValue = ltValues.FindByValue(11)
      If pressureIndependent IsNot Nothing Then
        ltValues.Remove(pressureIndependent)
        ' Inserting at index 1 leaves the first entry in place and makes this one second; when no
        ' entry has value 11 the order is unchanged.
        ltValues.Insert(1, pressureIndependent)
      End If
    End If
    InitializePreselection(grpValveTypes, strFolder, ltValues, AddressOf chk_Checked)
  End Sub

  ''' <summary>
  ''' Builds a table of body-style choices: each item takes one column, with a checkbox-and-picture
  ''' panel in one row and its description label in the row below.
  ''' </summary>
  Public Sub InitializePreselection(grpPreselection As GroupBox, strImagePath As String, ltValues As LookUpTable, chk_Checked As EventHandler)
    strImagePath = SwFile.FileSpecWithTrailingSlash(strImagePath)

    PreselectionItems = ValvePreselectionItemList.GetValvePreselectItems(ltValues)

    Dim tlpPresSelection As New TableLayoutPanel()

    tlpPresSelection.RowCount = 4
    tlpPresSelection.ColumnCount = PreselectionItems.Count
    tlpPresSelection.Location = New Point(20, 48)
    tlpPresSelection.AutoSize = True
    tlpPresSelection.Height = 160
    tlpPresSelection.Margin = New Padding(0)
    tlpPresSelection.Padding = New Padding(0)
    ' first is never changed, so every checkbox, picture and label is created visible.
    Dim first As Boolean = True
    Dim buffer As Integer = 20
    Dim X As Integer = 0
    Dim cntr As Integer = 1
    Dim intRow As Integer = 0
    ' Items 1 to 5 fill columns 0 to 4 of rows 0 and 1; from the sixth item on, columns restart at
    ' 0 in rows 2 and 3. E.g. the seventh item goes to column 1, row 2, with its label in row 3.
    For Each pi As ValvePreselectionItem In PreselectionItems

      Dim tlp As New TableLayoutPanel()

      tlp.RowCount = 1
      tlp.ColumnCount = 2
      tlp.AutoSize = True

      tlp.Height = 45

      Dim chk As New CheckBox()
      With chk
        .Name = "optBodyStyle" & pi.Style
        .AutoSize = True
        .Anchor = AnchorStyles.Left
        ' Ampersands are doubled so they display literally instead of marking a mnemonic.
        .Text = pi.GetCheckboxText.Replace("&", "&&")
        .CheckAlign = ContentAlignment.MiddleLeft
        .TextAlign = ContentAlignment.MiddleLeft
        .Padding = New Padding(0)
        .Margin = New Padding(3, 0, 0, 0)
        ' Item and checkbox are linked both ways, through Tag and pi.CheckBox.
        .Tag = pi
        .Visible = first
        pi.CheckBox = chk
        AddHandler .CheckedChanged, chk_Checked
      End With
      tlp.Controls.Add(chk, 0, 0)

      Dim pb As New PictureBox()

      Dim strImageFile As String = strImagePath & pi.ImageName
      ' A missing image file leaves an empty picture box in the panel and no tooltip.
      If SwFile.FileExists(strImageFile) Then
        pb.Image = Image.FromFile(strImageFile.Replace("\", "/"))
        pb.Location = New Point(0, 0)
        pb.Height = pb.Image.Height
        pb.Width = pb.Image.Width + 10
        pb.Padding = New Padding(0)
        pb.Margin = New Padding(10, 0, 0, 0)
        pb.Visible = first

        Dim toolTip1 As New ToolTip()
        toolTip1.SetToolTip(pb, pi.Tooltip)
      End If

      tlp.Controls.Add(pb, 1, 0)

      If cntr = 6 Then
        intRow = 2
        X = 0
      End If

      tlpPresSelection.Controls.Add(tlp, X, intRow)

      Dim lbl As New Label()
      lbl.Visible = first

      ' A description without a space keeps its full measured width plus 15; with a space it gets
      ' about half plus 30, so it can wrap onto a second line in the fixed 50-pixel-high label.
      ' Either way it is never narrower than the panel above. E.g. a measured width of 180 with a
      ' space gives 90 + 30 = 120.
      If pi.Description().IndexOf("|"c) < 0 Then
        Dim sz As Size = TextRenderer.MeasureText(pi.Description(), lbl.Font)
        Dim delims As Integer = 2
        If pi.Description().IndexOf(" "c) < 0 Then
          delims = 1
        End If
        lbl.Text = pi.Description()
        lbl.AutoSize = False
        lbl.Height = 50
        lbl.Width = Math.Max(tlp.Width, CInt(sz.Width / delims) + delims * 15)
      Else
        ' A "|" marks explicit line breaks; the width is the measured multi-line width plus 15.
        Dim sz As Size = TextRenderer.MeasureText(pi.Description().Replace("|", vbNewLine), lbl.Font)
        Dim delims As Integer = 2
        lbl.Text = pi.Description()
        lbl.AutoSize = False
        lbl.Height = 50
        lbl.Width = sz.Width + 15
        lbl.Text = pi.Description().Replace("|", vbNewLine)

      End If

      tlpPresSelection.Controls.Add(lbl, X, intRow + 1)
      ' The panel is stored on the item so later code can reach it from the item.
      pi.TableLayout = tlp
      X = X + 1
      cntr = cntr + 1
    Next
    grpPreselection.Controls.Add(tlpPresSelection)
    ' The pattern handler is attached only after every preselection control exists.
    AddHandler cbxPattern.SelectedIndexChanged, AddressOf cbxPattern_SelectedIndexChanged
  End Sub

#End Region

#Region "Custom Initialize Dropdowns"

  Public Sub InitializeDropDowns()
    cbxMedium.Items.Clear()
    cbxMedium.Items.Add(WaterText)
    cbxMedium.Items.Add(SteamText)
    ' The defaults are set before the handlers below are attached, so the initial selection raises
    ' no filtering (the medium's own handler only configures the layout).
    cbxMedium.SelectedIndex = 0

    ' The second set offers water only.
    cbxMediumS2.Items.Add(WaterText)
    cbxMediumS2.SelectedItem = WaterText

    cbxFlowUnits.Items.Clear()
    cbxFlowUnits.Items.Add(FlowM3hText)
    cbxFlowUnits.Items.Add(FlowLhText)
    cbxFlowUnits.Items.Add(FlowLmText)
    cbxFlowUnits.Items.Add(FlowLsText)
    ' The unit is chosen by matching the global unit text against the translated captions just
    ' added.
    cbxFlowUnits.SelectedItem = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)

    cbxPressureUnits.Items.Clear()
    cbxPressureUnits.Items.Add(PressureKpaText)
    cbxPressureUnits.Items.Add(PressureBarText) 'Bar
    cbxPressureUnits.SelectedItem = DalvirixGlobals.Current.PressureUnitsText

    ' The application combo is filled before its change handler is attached below, so filling it
    ' raises no filtering.
    LoadDropDownFromEnumeration(cbxApplication, "ValvePressureIndependentFlags", True, True)

    ' From here, changes to medium, application, leakage rate and operating mode all go through
    ' cbxValves_SelectedIndexChanged.
    AddHandler cbxMedium.SelectedIndexChanged, AddressOf cbxValves_SelectedIndexChanged
    AddHandler cbxApplication.SelectedIndexChanged, AddressOf cbxValves_SelectedIndexChanged
    AddHandler cbxLeakageRate.SelectedIndexChanged, AddressOf cbxValves_SelectedIndexChanged
    AddHandler cbxOperatingMode.SelectedIndexChanged, AddressOf cbxValves_SelectedIndexChanged
    ' Cleared first so repeated calls start from the same single entry.
    ValveComboBoxes.Clear()
    ValveComboBoxes.Add("ValveConnection", cbxConnection)
    For Each cmb As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
      LoadDropDownFromEnumeration(cmb.Value, cmb.Key, True, True)
    Next
    ' AP uses its own body-rating list; every other region uses the EU list.
    If DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
      LoadDropDownFromEnumeration(cbxBodyRating, "ValveBodyRating", True, True)
    Else
      LoadDropDownFromEnumeration(cbxBodyRating, "ValveBodyRatingEu", True, True)
    End If
    LoadDropDownFromEnumeration(cbxBodyRatingPn, "ValveBodyRatingPnFlags", True, True)
    LoadDropDownFromEnumeration(cbxBodySize, ValveBodySizeProperty, True, True)
    LoadDropDownFromEnumeration(cbxPattern, "ValvePattern", True, True)
    LoadDropDownFromEnumeration(cbxMaxTemp, ValveMaxTempProperty, True, True)

    ActuatorComboBoxes.Clear()
    ActuatorComboBoxes.Add("ActuatorRunningTime", cbxRunningTime)
    For Each cmb As KeyValuePair(Of String, ComboBox) In ActuatorComboBoxes
      ' Actuator lists pass False as the third argument where valve lists pass True.
      LoadDropDownFromEnumeration(cmb.Value, cmb.Key, False, True)
    Next
    LoadDropDownFromEnumeration(cbxCloseOff, ActuatorValveCloseOffProperty, False, True)
    LoadDropDownFromEnumeration(cbxAuxSwitch, "ActuatorAuxSwitches", False, True)
    LoadDropDownFromEnumeration(cbxSafetyFunction, "ActuatorFailSafePositionFlags", False, True)
    LoadDropDownFromEnumeration(cbxActuatorSignalRange, "ActuatorSignalRange", False, True)
    LoadDropDownFromEnumeration(cbxPowerSource, "ActuatorPowerSourceFlags", False, True)
  End Sub

#End Region

  ''' <summary>
  ''' Recurses into children first, then hooks MouseWheel on every combo box and grid so the wheel
  ''' moves focus away and is marked handled instead of acting on the control.
  ''' </summary>
  Public Sub FixMouseWheelEvents(ctl As Control)
    For Each ctrl As Control In ctl.Controls
      FixMouseWheelEvents(ctrl)
    Next
    If TypeOf ctl Is ComboBox OrElse TypeOf ctl Is DataGridView Then
      AddHandler ctl.MouseWheel, AddressOf Me.cbx_MouseWheel
    End If
  End Sub

  Public Sub cbx_MouseWheel(sender As Object, e As MouseEventArgs)
    Dim ctrl As Control = CType(sender, Control)
    ' Controls placed directly on this control send focus to this control's grandparent; nested
    ' ones send it to their own parent.
    If ctrl.Parent Is Me Then
      Me.Parent.Parent.Focus()
    Else
      ctrl.Parent.Focus()
    End If
    ' Windows Forms raises MouseWheel with HandledMouseEventArgs; Mono raises plain MouseEventArgs.
    Dim hme As HandledMouseEventArgs = TryCast(e, HandledMouseEventArgs)
    If hme IsNot Nothing Then hme.Handled = True
  End Sub


#End Region

End Class
