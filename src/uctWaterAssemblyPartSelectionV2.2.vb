Imports System.ComponentModel
Imports System.IO
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Types
Imports Aldenor.Windows.Forms
Imports Aldenor.IO

Partial Public Class uctWaterAssemblyPartSelectionV2
    Inherits DalvirixPartSelector

    Private mvarCalculationsForm As frmCalculations
    Private mvarWasPressureIndependent As Boolean
    Private mvarWasNotSteam As Boolean
    Private mvarCountOfSelectedValveTypes As Integer
    Private mvarButterflyValveTypeSelected As Boolean
    Private mvar6WayCcvTypeSelected As Boolean

    ''' <summary>
    ''' Any mode other than pressure independent, steam or water maps to Unknown.
    ''' </summary>
    Public ReadOnly Property ScheduleTableName As ScheduleTableName
        Get
            Select Case ApplicationMode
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

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property SelectedControl As ActuatorControl
        Get
            Dim lvSelected As LookUpValue
            Dim strValue As String
            Dim intValue As Integer
            If cbxControl.SelectedIndex = -1 Then
                Return ActuatorControl.Unknown
            Else
                lvSelected = CType(cbxControl.SelectedItem, LookUpValue)
                strValue = String.Empty
                If Not lvSelected Is Nothing Then
                    intValue = lvSelected.Value
                    strValue = intValue.ToString
                End If
                ' The lookup value is compared as text. 9 or 10 means on/off and 8 means
                ' modulating. Any other value, or an item that is not a LookUpValue, leaves
                ' strValue empty and gives Unknown.
                If strValue = "9" OrElse strValue = "10" Then
                    Return ActuatorControl.OnOff
                ElseIf strValue = "8" Then
                    Return ActuatorControl.Modulating
                Else
                    Return ActuatorControl.Unknown
                End If
            End If
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property IsButterflyValveTypeOnlyAm As Boolean
        Get
            ' True only in the AM region when exactly one valve type is checked and that type is
            ' butterfly.
            Return DalvirixGlobals.Current.Region = DalvirixRegion.AM AndAlso mvarCountOfSelectedValveTypes = 1 AndAlso mvarButterflyValveTypeSelected
        End Get
    End Property

    Public ReadOnly Property bool6WayCcvValveTypeOnly As Boolean
        Get
            Return mvarCountOfSelectedValveTypes = 1 AndAlso mvar6WayCcvTypeSelected
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property UseCv60 As Boolean
        Get
            ' True only for a lone AM butterfly selection in steam mode with modulating control.
            Return IsButterflyValveTypeOnlyAm AndAlso ApplicationMode = ValveApplicationMode.Steam AndAlso DalvirixGlobals.Current.Region = DalvirixRegion.AM AndAlso SelectedControl = ActuatorControl.Modulating
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property IsPressureIndependent As Boolean
        Get
            If cbxApplication.SelectedIndex < 0 Then
                Return False
            Else
                ' Pressure independent is recognized by the selected value's text being "2". With
                ' no selection, the result is False.
                Return cbxApplication.SelectedValue.ToString = (2).ToString()
            End If
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property WasPressureIndependent As Boolean
        Get
            Return mvarWasPressureIndependent
        End Get
        Set(value As Boolean)
            mvarWasPressureIndependent = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property WasNotSteam As Boolean
        Get
            Return mvarWasNotSteam
        End Get
        Set(value As Boolean)
            mvarWasNotSteam = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property SelectedValveMfgPartNumber As String
        Get
            Dim strPartNumber, strInside As String
            If dgvValves.SelectedCells.Count = 0 Then
                Return String.Empty
            ElseIf dgvValves.SelectedCells(0).Value Is Nothing Then
                Return String.Empty
            Else
                strPartNumber = dgvValves.SelectedCells(0).Value.ToString
                ' The placeholder "select" row counts as no selection.
                If strPartNumber = DalvirixTable.SelectText Then
                    Return String.Empty
                Else
                    ' A trailing asterisk is dropped before parsing. A bracketed part number takes
                    ' precedence over the rest of the cell text. Text that has no brackets but
                    ' does contain a comma gives an empty result, so no single valve row is looked
                    ' up.
                    If strPartNumber.EndsWith("*") Then strPartNumber = SwString.StrDeleteRight(strPartNumber, 1)
                    strInside = SwString.StrFindInsideDelimiters(strPartNumber, "[", "]")
                    If strInside = String.Empty AndAlso Not strPartNumber.Contains(",") Then
                        Return strPartNumber
                    ElseIf strInside <> String.Empty Then
                        Return strInside
                    Else
                        Return String.Empty
                    End If
                End If
            End If
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property SelectedValveRow As DataRow
        Get
            Dim strPartNumber As String = SelectedValveMfgPartNumber
            If strPartNumber = String.Empty Then
                Return Nothing
            Else
                Return Valves.GetValveRow(strPartNumber)
            End If
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property SelectedActuatorMfgPartNumber As String
        Get
            If dgvActuators.SelectedCells.Count = 0 Then
                Return String.Empty
            ElseIf dgvActuators.SelectedCells(0).Value Is Nothing Then
                Return String.Empty
            Else
                Return dgvActuators.SelectedCells(0).Value.ToString
            End If
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property SelectedActuatorRow As DataRow
        Get
            If dgvActuators.SelectedRows.Count = 0 Then
                Return Nothing
            Else
                ' The actuator grid must be bound to a DataView so that each row's bound item is a
                ' DataRowView.
                Return CType(dgvActuators.SelectedRows(0).DataBoundItem, DataRowView).Row
            End If
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property PipeSize As String
        Get
            ' A value of "-1" is the placeholder entry and counts as no pipe size.
            If cbxPipeSize.SelectedIndex < 0 OrElse cbxPipeSize.SelectedValue.ToString = "-1" Then
                Return String.Empty
            Else
                Return CType(cbxPipeSize.SelectedItem, LookUpValue).DefaultDisplayText
            End If
        End Get
        Set(value As String)
            Dim lvItem As LookUpValue
            ' Every item is checked, so the last match wins. If nothing matches, the current
            ' selection is kept.
            For Each lvItem In cbxPipeSize.Items
                If lvItem.DefaultDisplayText = value Then cbxPipeSize.SelectedItem = lvItem
            Next
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property PipeSizeValue As Integer
        Get
            If cbxPipeSize.SelectedIndex < 0 OrElse cbxPipeSize.SelectedValue.ToString = "-1" Then
                Return 0
            Else
                Return CType(cbxPipeSize.SelectedItem, LookUpValue).Value
            End If
        End Get
        Set(value As Integer)
            Dim lvItem As LookUpValue
            For Each lvItem In cbxPipeSize.Items
                If lvItem.Value = value Then cbxPipeSize.SelectedItem = lvItem
            Next
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Flow As Double
        Get
            ' The typed value is converted to internal units according to the application mode,
            ' because water and steam use different flow units.
            Return DalvirixGlobals.Current.Units.ConvertFlowForInternal(ParseTextBox(txtFlow), ApplicationMode)
        End Get
        Set(value As Double)
            ' The value is written with two decimals in the current culture, for example 3 becomes
            ' "3.00".
            txtFlow.Text = value.ToString("F2")
        End Set
    End Property

    Public Property FlowS2 As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertFlowForInternal(ParseTextBox(txtFlowS2), ApplicationMode)
        End Get
        Set(value As Double)
            txtFlowS2.Text = value.ToString("F2")
        End Set
    End Property

    Public Property FlowS2M3h As Double
        Get
            ' Converts the second flow entry to cubic metres per hour rather than to internal
            ' units.
            Return DalvirixGlobals.Current.Units.ConvertFlowToM3h(ParseTextBox(txtFlowS2), ApplicationMode)
        End Get
        Set(value As Double)
            txtFlowS2.Text = value.ToString("F2")
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property DifferentialPressure As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertPressureForInternal(ParseTextBox(txtDiffPressure))
        End Get
        Set(value As Double)
            txtDiffPressure.Text = value.ToString("F2")
        End Set
    End Property

    Public Property DifferentialPressureS2 As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertPressureForInternal(ParseTextBox(txtDiffPressureS2))
        End Get
        Set(value As Double)
            txtDiffPressureS2.Text = value.ToString("F2")
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property CvKvs As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertFlowCoefficientForInternal(ParseTextBox(txtCv))
        End Get
        Set(value As Double)
            txtCv.Text = value.ToString("F2")
        End Set
    End Property

    Public Property Kvs As Double
        Get
            ' Always converts to Kv, whatever unit the text box is displayed in.
            Return DalvirixGlobals.Current.Units.ConvertFlowCoefficientToKv(ParseTextBox(txtCv))
        End Get
        Set(value As Double)
            txtCv.Text = value.ToString("F2")
        End Set
    End Property

    Public Property CvKvsS2 As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertFlowCoefficientForInternal(ParseTextBox(txtCvS2))
        End Get
        Set(value As Double)
            txtCvS2.Text = value.ToString("F2")
        End Set
    End Property

    Public Property KvsS2 As Double
        Get
            Return DalvirixGlobals.Current.Units.ConvertFlowCoefficientToKv(ParseTextBox(txtCvS2))
        End Get
        Set(value As Double)
            txtCvS2.Text = value.ToString("F2")
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property CalculationsForm As frmCalculations
        Get
            Return mvarCalculationsForm
        End Get
        Set(value As frmCalculations)
            mvarCalculationsForm = value
        End Set
    End Property

    Private Sub uctWaterValveSelection_Load(sender As Object, e As EventArgs)
    End Sub

    Public Overrides Sub Initialize(formValveSizer As IValveSizerForm, scheduleManager As uctDalvirixSchedule)
        MyBase.Initialize(formValveSizer, scheduleManager)

        ' These property names are set before LoadRegion runs because InitializeDropDowns uses
        ' them to pick the lookup tables for body size, max temperature and close-off. Changing
        ' them later would not reload those drop-downs.
        Me.ValveBodySizeProperty = "ValveBodySize"
        Me.ValveMaxTempProperty = "ValveMaxTemp"
        Me.ActuatorValveCloseOffProperty = "ActuatorValveCloseOff"
        If DalvirixGlobals.Current.AmUnitType = DalvirixAmUnitType.Metric Then
            Me.ValveBodySizeProperty = "ValveBodySizeMetric"
            Me.ValveMaxTempProperty = "ValveMaxTempMetric"
            Me.ActuatorValveCloseOffProperty = "ActuatorValveCloseOffMetric"
        End If

        lnkPivEnergyModeling.Visible = DalvirixGlobals.Current.Region = DalvirixRegion.AM

        ' The column binds to the display-text form of the chosen property, for example
        ' "ValveMaxTempMetricText" when metric units are in use.
        dgcMaxTemp.DataPropertyName = Me.ValveMaxTempProperty & "Text"

        Me.btnUpdateSchedule.Enabled = False 'Need to put it in something like click() or  _selectionChangedFinal
        ValveSizer.FormatDataGridView(dgvValvesGroup)      'Format group/header datagridview
        ValveSizer.FormatDataGridView(dgvValves)           'Format DataGridView
        dgvValves.SelectionMode = DataGridViewSelectionMode.CellSelect
        ValveSizer.FormatDataGridView(dgvActuators)        'Format acutator datagridivew
        dgvActuators.ScrollBars = ScrollBars.Both
        Dim wrapper As SwTextboxWrapper
        wrapper = New SwTextboxWrapper(txtFlow, SwTextboxWrapper.SwTextboxValidationType.SwDecimal, -1)
        wrapper = New SwTextboxWrapper(txtDiffPressure, SwTextboxWrapper.SwTextboxValidationType.SwDecimal, -1)
        wrapper = New SwTextboxWrapper(txtCv, SwTextboxWrapper.SwTextboxValidationType.SwDecimal, -1)
        ValveSizer.AdjustControlPositioning(btnUpdateSchedule, btnAddToSchedule)

        'Get text for water and steam drop downs
        WaterText = DalvirixTextTranslations.GetText("ScheduleTableName.Water", "")
        SteamText = DalvirixTextTranslations.GetText("ScheduleTableName.Steam", "")

        'Gets the list of valves from the database.
        LoadValves()
        ' In the designer, the region layout and drop-downs are not built.
        If Me.DesignMode = False Then
            LoadRegion()
        End If
    End Sub

    Private Sub LoadRegion()
        'Gets us to the correct valve type list.
        'VALVE TYPE SELECTOR LIST
        'Initialize drop-down lists for valves.
        'This should always call initialize dropdowns, local or web.
        'We want to initialize right away, not later.
        InitializeDropDowns()
        ' Preselection and application mode are set only after the drop-downs have been filled.
        Me.InitializeValvePreselection()
        ConfigureApplicationMode(False, False)

        'VALVES
        Select Case DalvirixGlobals.Current.Region
            Case DalvirixRegion.AM
                ' The torque/force column is shown only outside AM and AP.
                Me.dgvActuators.Columns.Remove(dgcActuatorTorqueForce)
            Case DalvirixRegion.AP
                Me.lblProtection.Location = Me.lblSafetyFunction.Location
                ' AP hides the safety function controls, so the protection controls take over
                ' their position.
                Me.cbxNemaRating.Location = Me.cbxSafetyFunction.Location 'Need to do this since they are in the same location on FE form, but not on the others.
                Me.dgvActuators.Columns.Remove(dgcActuatorTorqueForce)
        End Select

        Me.lblCvUnits.Text = DalvirixGlobals.Current.CvKvsUnitsText
        Me.lblCvUnitsS2.Text = Me.lblCvUnits.Text
        Me.lblDiffPressureUnits.Text = DalvirixGlobals.Current.PressureUnitsText
        Me.lblDiffPressureUnitsS2.Text = Me.lblDiffPressureUnits.Text
        Me.lblFlowUnits.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)
        Me.lblFlowUnitsS2.Text = Me.lblFlowUnits.Text
        ValveSizer.SetControlsVisible({Me.lblProtection, Me.cbxNemaRating}, DalvirixGlobals.Current.Region = DalvirixRegion.AM OrElse DalvirixGlobals.Current.Region = DalvirixRegion.AP)
        ' The safety function is hidden for AP only, and the protection rating is shown only for
        ' AM and AP.
        ValveSizer.SetControlsVisible({Me.lblSafetyFunction, Me.cbxSafetyFunction}, DalvirixGlobals.Current.Region <> DalvirixRegion.AP)
        ValveSizer.SetControlsVisible({Me.lblCondRecommendedKey, Me.pnlCondRecommendedColor}, DalvirixGlobals.Current.Region <> DalvirixRegion.AM) 'Hide it for AM since we don't think they want it.
        Me.CalculationsForm = Nothing
    End Sub

    Private Sub LoadValves()

        'Load valve and actuator DataGridViews
        Dim valveMessage As String = String.Empty

        'Load Valves
        dgvValves.IgnoreSelectionChanged = True
        Valves = New ValveTable(valveMessage)

        ' A non-empty message means the valve table did not load. In that case the error is shown
        ' and no sorting, filtering or handlers are set up.
        If valveMessage <> String.Empty Then
            DalvirixMessageBox.ShowError(valveMessage)
        Else
            ' Sorting by group key first, then by Cv rating, keeps each group's valves together
            ' and in ascending Cv order.
            Valves.SetSorting("ValveGroupKey ASC, ValveCvRating ASC")
            Me.FilterValves()
            Me.LoadValveGroups()
            'Add this event.
            AddHandler Valves.ValveApplicationDataViewChanged, AddressOf ValvesApplicationDataView_Changed
            ' Both handlers are attached only after the first filter and group load, so change
            ' events raised during that initial load do not reach them.
            AddHandler Valves.ValveDataView.ListChanged, AddressOf ValveDataView_Changed
        End If
    End Sub

    'Abstract routine to add valve images based on product group.
    Public Sub InitializeValvePreselection()

        Dim ltBodyStyle As LookUpTable
        Dim ltVal As LookUpValue

        ' AM and AP add their own subfolder. Every other region uses the base Resources folder.
        Dim imagePath As String = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\"

        Select Case DalvirixGlobals.Current.Region
            Case DalvirixRegion.AM
                imagePath &= "AM\"
            Case DalvirixRegion.AP
                imagePath &= "AP\"
        End Select


        'Gets from database.
        ltBodyStyle = LookUpTableDictionary.FindLookUpTable("ValveBodyStyle", DalvirixGlobals.Current.Region)

        'Gets Face to Face from collection
        ltVal = ltBodyStyle.FindByValue(15)

        ' The lookup entry with value 15 is moved to the front so it is listed first. If it is
        ' absent, the order is left unchanged.
        If Not ltVal Is Nothing Then
            ltBodyStyle.Remove(ltVal)
            ltBodyStyle.Insert(0, ltVal)

        End If

        'added in code below in US in order to accomodate 6-way valves additional categories AP will use the global image path
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            ' AM gets the flat checkbox-and-picture layout. Every other region gets the
            ' categorized layout.
            InitializePreselection(Me.grpValveTypesX, imagePath, ltBodyStyle, AddressOf chk_Checked)
        Else
            'AP/AE uses globalImagePath
            InitializePreselectionCategories(Me.grpValveTypesX, imagePath, ltBodyStyle, AddressOf chk_Checked)
        End If

    End Sub
    Public Sub InitializePreselection(grpPreselection As GroupBox, strImagePath As String, ltValues As LookUpTable, chk_Checked As EventHandler)
        Dim tlpPreselectItems As TableLayoutPanel
        Dim optValve As CheckBox
        Dim pic As PictureBox
        Dim intColumnCount, x, y As Integer
        Dim preselectItem As ValvePreselectionItem
        Dim strPicturePath As String
        Dim toolTip1 As ToolTip

        'Ensure the path ends with a back slash.
        strImagePath = SwFile.FileSpecWithTrailingSlash(strImagePath)

        'Gets the list of value items.
        Me.PreselectionItems = ValvePreselectionItemList.GetValvePreselectItems

        'Makes a table layout panel to put the items in.
        tlpPreselectItems = New TableLayoutPanel
        tlpPreselectItems.RowCount = 2
        ' Each item uses two columns, the checkbox followed by its picture.
        tlpPreselectItems.ColumnCount = Me.PreselectionItems.Count * 2
        tlpPreselectItems.Location = New Point(20, 47)
        tlpPreselectItems.AutoSize = True
        tlpPreselectItems.Height = 125
        tlpPreselectItems.Margin = New Padding(0)
        tlpPreselectItems.Padding = New Padding(0)

        'Sets variables
        intColumnCount = 20
        x = 0
        y = 0
        Dim intNumOfColumns As Integer = 6  'This is the number of columns that the valve type preselection components are put into.


        For Each preselectItem In Me.PreselectionItems

            'Add each check box to the tablelayoutpanel
            optValve = New CheckBox
            With optValve
                .Name = "optBodyStyle" & CInt(preselectItem.Style)
                .AutoSize = True
                ' Ampersands are doubled so the label shows them literally instead of treating
                ' them as mnemonic markers.
                .Text = preselectItem.GetCheckboxText.Replace("&", "&&")
                .TextAlign = ContentAlignment.MiddleLeft  'TextAlign put text middle and right
                .CheckAlign = ContentAlignment.MiddleLeft 'CheckAlign puts check box middle and left
                .Padding = New Padding(0)
                ' The first column gets an 8-pixel left margin and the others 15. The top margin
                ' is 15 in row 0 and 40 in row 1 (1 * 25 + 15).
                .Margin = New Padding(CInt(IIf(x = 0, 8, 15)), (y * 25) + 15, 0, 0)
                .Tag = preselectItem
                ' The item keeps a reference to its checkbox so its checked state can be read back
                ' from the list.
                preselectItem.CheckBox = optValve
                AddHandler .CheckedChanged, chk_Checked  'Use routine chk_Checked instead of the individual ones for each region.
            End With

            'Add the checkbox to the table so it appears on the same row with the image.
            tlpPreselectItems.Controls.Add(optValve, x * 2, y)

            'Add the image to the same row.
            pic = New PictureBox
            strPicturePath = strImagePath & preselectItem.ImageName

            'Add the image if it exists.
            If SwFile.FileExists(strPicturePath) Then
                ' A missing image file leaves the picture cell empty while the checkbox is still
                ' shown. Image.FromFile keeps the file open for as long as the image exists.
                pic.Image = Image.FromFile(strPicturePath.Replace("\", "/"))
                pic.Location = New Point(0, 0)
                pic.Height = pic.Image.Height 'Fixes the CV 900 and 950 images spacing
                pic.Width = pic.Image.Width + 10
                pic.Padding = New Padding(0)
                pic.Margin = New Padding(0, y * 25, 0, 0)
                toolTip1 = New ToolTip()
                toolTip1.SetToolTip(pic, preselectItem.Tooltip)
                tlpPreselectItems.Controls.Add(pic, x * 2 + 1, y)
            End If

            x = x + 1
            ' After six items the layout moves to the second row, giving two rows of six.
            If x = intNumOfColumns Then
                y = 1
                x = 0                      'need to count to 6
            End If
        Next

        'Puts the table into the group box
        grpPreselection.Controls.Add(tlpPreselectItems)

    End Sub
    ''' <summary>
    ''' IgnoreValveFilter is raised for the whole load and lowered at the end, so filling the
    ''' drop-downs does not filter valves once per list. A counter is used rather than a flag so
    ''' that nested suppressions balance.
    ''' </summary>
    Public Sub InitializeDropDowns()
        'This loads the drop downs on the left hand side of the screen.
        IgnoreValveFilter += 1


        'Note, there are no default values
        'with the present valve database.  There can be no default value
        'in the drop-downs if they will also be used for filtering actuators.

        'Medium Drop-down
        Me.cbxMedium.Items.Clear()
        Me.cbxMedium.Items.Add(WaterText) 'Property Medium WaterText
        Me.cbxMedium.Items.Add(SteamText)
        ' The first item is selected before the SelectedIndexChanged handlers are attached further
        ' down, so this initial selection raises no filtering.
        Me.cbxMedium.SelectedIndex = 0

        Me.cbxMediumS2.Items.Add(WaterText) 'Property Medium WaterText
        Me.cbxMediumS2.SelectedItem = WaterText


        'Initialize the application dropdown (Application) for valves
        LoadDropDownFromEnumeration(Me.cbxApplication, "ValvePressureIndependent", True, True)

        'Initialize the control dropdown (Control) for actuators
        LoadDropDownFromEnumeration(Me.cbxControl, "ActuatorSignal", True, True)

        'Initialize the control dropdown for valves
        'This is to make sure the right fields appear for the drop downs.
        'It is begin called in two different places, and depending on which is called first the dropdown is populating differently.  This
        'is to ensure that only the correct values appear in the drop down.


        If cbxControl.Items.Count > 6 Then
            Dim ltSignal As LookUpTable
            ltSignal = CType(cbxControl.DataSource, LookUpTable)
            ' Items are removed from the highest index down, so each RemoveAt leaves the lower
            ' positions unchanged. Positions 6, 5, 4 and 2 of the original list go, so a 7-item
            ' list keeps the items at 0, 1 and 3. The Count > 6 test makes sure index 6 exists
            ' before anything is removed.
            ltSignal.RemoveAt(6)
            ltSignal.RemoveAt(5)
            ltSignal.RemoveAt(4)
            ltSignal.RemoveAt(2)
            Dim objBindingSource As New BindingSource()
            objBindingSource.DataSource = ltSignal
            ' The trimmed table is rebound through a new BindingSource so the combo box shows the
            ' shortened list.
            cbxControl.DataSource = objBindingSource
        End If

        'Only load for end of SelectSize
        LoadDropDownFromEnumeration(Me.cbxPipeSize, Me.ValveBodySizeProperty, True, False)

        'Moved these off of the designer so they would
        'not get called when the datasource is added.
        AddHandler Me.cbxMedium.SelectedIndexChanged, AddressOf Me.cbxValves_SelectedIndexChanged
        AddHandler Me.cbxApplication.SelectedIndexChanged, AddressOf Me.cbxValves_SelectedIndexChanged
        AddHandler Me.cbxControl.SelectedIndexChanged, AddressOf Me.cbxActuators_SelectedIndexChanged
        ' The pipe size list is loaded without handlers, so this is its only SelectedIndexChanged
        ' handler.
        AddHandler Me.cbxPipeSize.SelectedIndexChanged, AddressOf Me.cbxPipeSize_SelectedIndexChanged

        Dim nextCombo As KeyValuePair(Of String, ComboBox)
        ' Both dictionaries are cleared before being refilled, so calling this again does not fail
        ' on duplicate keys.
        ValveComboBoxes.Clear()
        ValveComboBoxes.Add("ValveConnection", Me.cbxConnection)
        ValveComboBoxes.Add("ValveBodyTrim", Me.cbxValveBodyTrim)
        For Each nextCombo In ValveComboBoxes
            LoadDropDownFromEnumeration(nextCombo.Value, nextCombo.Key, True, True)
        Next

        'This code is temporary to deal with a future rename of ValveBodyRatingEu.  Once the new rename is tested this IF statement can be removed and the else part
        'can be returned to use as is.

        If DalvirixGlobals.Current.Region = DalvirixRegion.AM OrElse DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
            ' AM and AP read the body ratings from "ValveBodyRating". Every other region reads
            ' them from "ValveBodyRatingEu".
            LoadDropDownFromEnumeration(Me.cbxBodyRating, "ValveBodyRating", True, True)
        Else
            LoadDropDownFromEnumeration(Me.cbxBodyRating, "ValveBodyRatingEu", True, True)
        End If

        LoadDropDownFromEnumeration(Me.cbxBodySize, Me.ValveBodySizeProperty, True, True)
        LoadDropDownFromEnumeration(Me.cbxPattern, "ValvePattern", True, True)
        LoadDropDownFromEnumeration(Me.cbxMaxTemp, Me.ValveMaxTempProperty, True, True)
        ActuatorComboBoxes.Clear()
        ActuatorComboBoxes.Add("ActuatorNemaRating", Me.cbxNemaRating)
        Dim actuatorCombo As KeyValuePair(Of String, ComboBox)
        For Each actuatorCombo In ActuatorComboBoxes
            LoadDropDownFromEnumeration(actuatorCombo.Value, actuatorCombo.Key, False, True)
        Next

        LoadDropDownFromEnumeration(Me.cbxCloseOff, Me.ActuatorValveCloseOffProperty, False, True)
        LoadDropDownFromEnumeration(Me.cbxAuxSwitch, "ActuatorAuxSwitches", False, True)
        LoadDropDownFromEnumeration(Me.cbxSafetyFunction, "ActuatorDamperPreselect", False, True)

        LoadDropDownFromEnumeration(Me.cbxActuatorSignalRange, "ActuatorSignalRange", False, True)
        Dim ltSignalLimit As LookUpTable
        ltSignalLimit = CType(cbxActuatorSignalRange.DataSource, LookUpTable)

        If cbxActuatorSignalRange.Items.Count > 6 Then
            Dim ltSignal As LookUpTable
            ltSignal = CType(cbxActuatorSignalRange.DataSource, LookUpTable)
            ' Uses the same removal pattern as the control drop-down: indices 6, 5, 4 and 2 are
            ' taken out in descending order so the earlier positions stay valid.
            ltSignal.RemoveAt(6)
            ltSignal.RemoveAt(5)
            ltSignal.RemoveAt(4)
            ltSignal.RemoveAt(2)
            Dim objBindingSource As New BindingSource()
            objBindingSource.DataSource = ltSignal
            cbxActuatorSignalRange.DataSource = objBindingSource
        End If
        LoadDropDownFromEnumeration(Me.cbxPowerSource, "ActuatorPowerSourceFlags", False, True)

        LoadDropDownFromEnumeration(Me.cbxFailPosition, "ActuatorFailPosition", False, True)

        IgnoreValveFilter -= 1

    End Sub
    Private Sub LoadDropDownFromEnumeration(cbx As ComboBox, strColumName As String, boolForValves As Boolean, Optional boolAddHandlers As Boolean = True)
        'This routine fills a control with all the values from a table and also sets the events
        'for the controls.

        'Used to initialize the work dropdowns.
        'Changed to use look up table code.
        Dim tblLookUpOrderBy As LookUpTable

        ' The combo's Name is replaced by the lookup column name. For example, cbxPipeSize becomes
        ' "ValveBodySize", or "ValveBodySizeMetric" in metric units.
        cbx.Name = strColumName

        'Load dropdowns from .XML using LookUpTable (instead of from database)
        tblLookUpOrderBy = LookUpTableDictionary.FindLookUpTable(strColumName, DalvirixGlobals.Current.Region)

        LoadDropDownFromLookUpTable(cbx, tblLookUpOrderBy)

        ' When handlers are not requested, the caller attaches its own.
        If Not boolAddHandlers Then Exit Sub

        If boolForValves Then

            AddHandler cbx.SelectedIndexChanged, AddressOf Me.cbxValves_SelectedIndexChanged

        Else

            AddHandler cbx.SelectedIndexChanged, AddressOf Me.cbxActuators_SelectedIndexChanged

        End If

    End Sub

End Class
