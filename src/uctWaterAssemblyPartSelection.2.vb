' Drives the water valve and actuator part selector: it lays out the form for the current region,
' fills the filter drop-downs from region lookup tables, and narrows the valve table whenever a
' body-style checkbox or combo box changes. LoadRegion builds the drop-downs first, then the
' body-style checkboxes, then configures the pressure inputs. LoadValves loads the table and runs
' the first filter. After that, every user change ends in FilterValves, which re-filters the valve
' view and trims the valve drop-downs. The counter IgnoreValveFilter is shared by all these steps,
' and any non-zero value makes FilterValves do nothing, so bulk control changes can be made
' without filtering on each one.
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Data
Imports Aldenor.IO
Imports Aldenor.Windows.Forms

Partial Public Class uctWaterAssemblyPartSelection
    Inherits DalvirixPartSelector

#Region " Form Initialization "
    ''' <summary>
    ''' Drop-downs must exist before ConfigureApplicationMode runs, because it reads and sets
    ''' cbxApplication and cbxControl.
    ''' </summary>
    Private Sub LoadRegion()
        InitializeDropDowns()

        InitializeValvePreselection()

        ConfigureApplicationMode(False, False)
        Select Case DalvirixGlobals.Current.Region
            Case DalvirixRegion.AM
                ' Switch around Protection and Running time for AM region 
                lblProtection.Location = lblRunningTime.Location
                ' The running-time controls are hidden further down, so in AM the protection
                ' controls take over their free spot.
                cbxNemaRating.Location = cbxRunningTime.Location
                ' Remove Torque column for AM region
                dgvActuators.Columns.Remove(dgcActuatorTorqueForce)
            Case DalvirixRegion.AP
                ' Switch around Protection and Safety Function for AP region 
                lblProtection.Location = lblSafetyFunction.Location
                ' AP hides the safety-function controls further down, so protection moves into
                ' their spot.
                cbxNemaRating.Location = cbxSafetyFunction.Location
                ' Remove Torque column for AP region
                dgvActuators.Columns.Remove(dgcActuatorTorqueForce)
            Case Else
                ' DalvirixRegion.EU
                '' Nothing to do. 
        End Select

        lblCvUnits.Text = DalvirixGlobals.Current.CvKvsUnitsText
        lblDiffPressureUnits.Text = DalvirixGlobals.Current.PressureUnitsText
        lblOutletPressureUnits.Text = DalvirixGlobals.Current.PressureUnitsText
        lblFlowUnits.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)

        ' EU does not use NEMA rating
        With ValveSizer
            ' Each call shows or hides a whole group of controls by one region test. Protection
            ' shows only for AM or AP, safety function for all but AP, and the recommended-color
            ' key for all but AM. Running time and leakage rate are hidden in every region.
            .SetControlsVisible(New Control() {lblProtection, cbxNemaRating}, (DalvirixGlobals.Current.Region = DalvirixRegion.AM OrElse DalvirixGlobals.Current.Region = DalvirixRegion.AP))
            ' AP does not have safety functions
            .SetControlsVisible(New Control() {lblSafetyFunction, cbxSafetyFunction}, (DalvirixGlobals.Current.Region <> DalvirixRegion.AP))
            .SetControlsVisible(New Control() {lblCondRecommendedKey, pnlCondRecommendedColor}, (DalvirixGlobals.Current.Region <> DalvirixRegion.AM))
            .SetControlsVisible(New Control() {lblRunningTime, cbxRunningTime, lblLeakageRate, cbxLeakageRate}, False)
        End With

        CalculationsForm = Nothing
    End Sub

    Private Sub LoadValves()
        Dim strError As String = String.Empty

        ' The grid's selection events are muted, and its old columns are dropped before the table
        ' is rebuilt.
        dgvValves.IgnoreSelectionChanged = True
        dgvValves.Columns.Clear()

        Valves = New ValveTable(strError)
        ' Any error text from building the table stops the load before sorting, filtering or
        ' handlers are set up.
        If strError <> String.Empty Then
            DalvirixMessageBox.ShowError(strError)
            Return
        End If

        ' The sort groups rows by ValveGroupKey and then puts lower Cv ratings first within each
        ' group.
        Valves.SetSorting("ValveGroupKey ASC, ValveCvRating ASC")

        FilterValves()

        LoadValveGroups()

        ' Handlers are attached only after the first filter and group load have run.
        AddHandler Valves.ValveApplicationDataViewChanged, AddressOf ValvesApplicationDataView_Changed
        AddHandler Valves.ValveDataView.ListChanged, AddressOf ValveDataView_Changed

    End Sub

    Public Sub InitializeValvePreselection()
        grpValveTypes.Controls.Clear()
        ' EU images come straight from Resources; AM and AP look in a region subfolder, for
        ' example Resources\AM\.
        Dim strImagePath As String = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\"
        Select Case DalvirixGlobals.Current.Region
            Case DalvirixRegion.AM
                strImagePath &= "AM\"
            Case DalvirixRegion.EU
                ' nothing 
            Case DalvirixRegion.AP
                strImagePath &= "AP\"
        End Select

        ' Show Balancing Valve First
        Dim ValveBodyStyleValues As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodyStyle", DalvirixGlobals.Current.Region)
        ' Removing the entry and inserting it at index 0 moves it to the front and keeps the
        ' others in their order; if it is absent the list is left as is.
        Dim BalancingValveValue As LookUpValue = ValveBodyStyleValues.FindByValue(15)
        If BalancingValveValue IsNot Nothing Then
            ValveBodyStyleValues.Remove(BalancingValveValue)
            ValveBodyStyleValues.Insert(0, BalancingValveValue)
        End If

        ' AM gets one flat row of checkboxes; every other region goes through the category layout.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            InitializePreselection(grpValveTypes, strImagePath, ValveBodyStyleValues, AddressOf chk_Checked)
        Else
            InitializePreselectionCategories(grpValveTypes, strImagePath, ValveBodyStyleValues, AddressOf chk_Checked)
        End If

    End Sub

    Public Sub InitializePreselection(ByVal grpPreselection As GroupBox, ByVal strImagePath As String, ByVal ltValues As LookUpTable, ByVal chk_Checked As EventHandler)
        strImagePath = IO.SwFile.FileSpecWithTrailingSlash(strImagePath)

        PreselectionItems = ValvePreselectionItemList.GetValvePreselectItems()
        Dim pnlMasterPanel As New TableLayoutPanel()
        ' We create a table layout panel and dump everything in it
        ' This way, we only have one control that the Criteria panel can size from
        pnlMasterPanel.RowCount = 1
        ' Each item takes two columns: its checkbox sits in even column i*2 and its picture in
        ' i*2+1. For example, three items give six columns, and the second item (i=1) uses columns
        ' 2 and 3.
        pnlMasterPanel.ColumnCount = PreselectionItems.Count * 2
        pnlMasterPanel.Location = New Point(20, 17)
        pnlMasterPanel.AutoSize = True
        pnlMasterPanel.Height = 45
        pnlMasterPanel.Margin = New Padding(0)
        pnlMasterPanel.Padding = New Padding(0)

        Dim intImageHeight As Integer = 20
        Dim i As Integer = 0

        For Each preselectionItem As ValvePreselectionItem In PreselectionItems
            Dim optType As New CheckBox
            With optType
                .Name = "optBodyStyle" & preselectionItem.Style
                .AutoSize = True
                ' Ampersands are doubled so WinForms shows them literally instead of treating them
                ' as mnemonic markers.
                .Text = preselectionItem.GetCheckboxText.Replace("&", "&&")
                .TextAlign = ContentAlignment.MiddleCenter
                .CheckAlign = ContentAlignment.BottomCenter
                .Padding = New Padding(0)
                .Margin = New Padding(0)
                ' The item and its checkbox point to each other, so either can be found from the
                ' other in later handlers.
                .Tag = preselectionItem
                preselectionItem.CheckBox = optType

                ' Every checkbox shares the one handler passed in by the caller.
                AddHandler .CheckedChanged, chk_Checked
            End With

            pnlMasterPanel.Controls.Add(optType, i * 2, 0)

            Dim pct As New PictureBox()
            Dim strImagePathFilename As String = strImagePath & preselectionItem.ImageName
            ' A picture is added only when its file exists; otherwise that item's odd column stays
            ' empty.
            If SwFile.FileExists(strImagePathFilename) Then
                pct.Image = Image.FromFile(strImagePathFilename.Replace("\", "/"))
                pct.Location = New Point(0, 0)
                pct.Height = pct.Image.Height
                ' Eleven extra pixels of width leave a gap before the next checkbox.
                pct.Width = pct.Image.Width + 11
                pct.Padding = New Padding(0)
                pct.Margin = New Padding(0)
                pnlMasterPanel.Controls.Add(pct, i * 2 + 1, 0)
            End If

            i += 1
        Next
        ' Only the single panel goes into the group box, so the group sizes from one control.
        grpPreselection.Controls.Add(pnlMasterPanel)

    End Sub

    Public Sub InitializeDropDowns()
        ' Ignore SelectionChange event during intialization
        IgnoreValveFilter += 1

        cbxMedium.Items.Clear()
        cbxMedium.Items.Add(WaterText)
        cbxMedium.Items.Add(SteamText)
        ' Handlers are added after the first selection, so setting index 0 here does not trigger
        ' filtering.
        cbxMedium.SelectedIndex = 0


        LoadDropDownFromEnumeration(cbxApplication, "ValvePressureIndependent", True, True)
        LoadDropDownFromEnumeration(cbxControl, "ActuatorSignal", True, True)

        LoadDropDownFromEnumeration(cbxPipeSize, ValveBodySizeProperty, True, False)

        ' Medium and application changes filter valves, control changes filter actuators, and pipe
        ' size has its own handler.
        AddHandler cbxMedium.SelectedIndexChanged, AddressOf cbxValves_SelectedIndexChanged
        AddHandler cbxApplication.SelectedIndexChanged, AddressOf cbxValves_SelectedIndexChanged
        AddHandler cbxControl.SelectedIndexChanged, AddressOf cbxActuators_SelectedIndexChanged
        AddHandler cbxPipeSize.SelectedIndexChanged, AddressOf cbxPipeSize_SelectedIndexChanged

        cbxLimitsDiffPressure.Items.Clear()
        cbxLimitsDiffPressure.Items.Add(DalvirixTextTranslations.GetText("lblAbout", ""))
        cbxLimitsDiffPressure.Items.Add(DalvirixTextTranslations.GetText("lblMin", ""))
        cbxLimitsDiffPressure.Items.Add(DalvirixTextTranslations.GetText("lblMax", ""))
        ' The entries are in the order about, min, max, so index 0 selects the first one.
        cbxLimitsDiffPressure.SelectedIndex = 0

        AddHandler cbxLimitsDiffPressure.SelectedIndexChanged, AddressOf cbxValves_SelectedIndexChanged

        ' Valve Comboboxes
        ValveComboBoxes.Clear()
        ' Each key is the lookup-table column name, which LoadDropDownFromEnumeration also writes
        ' into the control's Name.
        ValveComboBoxes.Add("ValveConnection", cbxConnection)
        ValveComboBoxes.Add("ValveBodyTrim", cbxValveBodyTrim)

        For Each KeyValuePair In ValveComboBoxes
            LoadDropDownFromEnumeration(KeyValuePair.Value, KeyValuePair.Key, True, True)
        Next

        ' AM and AP share one body-rating table; EU uses its own.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM OrElse DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
            LoadDropDownFromEnumeration(cbxBodyRating, "ValveBodyRating", True, True)
        Else
            LoadDropDownFromEnumeration(cbxBodyRating, "ValveBodyRatingEu", True, True)
        End If

        LoadDropDownFromEnumeration(cbxBodySize, ValveBodySizeProperty, True, True)
        LoadDropDownFromEnumeration(cbxPattern, "ValvePattern", True, True)
        LoadDropDownFromEnumeration(cbxMaxTemp, ValveMaxTempProperty, True, True)

        ' NEMA is in valve and actuator table
        ActuatorComboBoxes.Clear()
        ActuatorComboBoxes.Add("ActuatorNemaRating", cbxNemaRating)
        ActuatorComboBoxes.Add("ActuatorRunningTime", cbxRunningTime)
        ' Actuator boxes get the actuator handler, so changing them does not re-filter valves.
        For Each KeyValuePair In ActuatorComboBoxes
            LoadDropDownFromEnumeration(KeyValuePair.Value, KeyValuePair.Key, False, True)
        Next

        ' Add Actuator Dropdown Fields
        LoadDropDownFromEnumeration(cbxCloseOff, ActuatorValveCloseOffProperty, False, True)
        LoadDropDownFromEnumeration(cbxAuxSwitch, "ActuatorAuxSwitches", False, True)
        LoadDropDownFromEnumeration(cbxSafetyFunction, "ActuatorDamperPreselect", False, True)
        LoadDropDownFromEnumeration(cbxActuatorSignalRange, "ActuatorSignalRange", False, True)
        LoadDropDownFromEnumeration(cbxPowerSource, "ActuatorPowerSourceFlags", False, True)

        ' This undoes the increment at the start; FilterValves stays inactive only while some
        ' other caller still holds the counter above zero.
        IgnoreValveFilter -= 1
    End Sub

    ''' <summary>
    ''' The lookup table is fetched for the current region. Handlers are added only when
    ''' boolAddHandlers is True, and boolForValves chooses between the valve and actuator handler.
    ''' AddHandler does not check for duplicates, so a box reloaded with True gets its handler
    ''' twice.
    ''' </summary>
    Private Sub LoadDropDownFromEnumeration(ByVal cbx As ComboBox, ByVal strColumName As String, ByVal boolForValves As Boolean, Optional ByVal boolAddHandlers As Boolean = True)
        cbx.Name = strColumName ' Put the column name in the name of the control.  This can be used when auto-assigning drop downs.
        Dim luTable As LookUpTable = LookUpTableDictionary.FindLookUpTable(strColumName, DalvirixGlobals.Current.Region)
        LoadDropDownFromLookUpTable(cbx, luTable)

        If Not boolAddHandlers Then
            ' EARLY EXIT, handlers are not being added
            Return
        End If
        If boolForValves Then
            AddHandler cbx.SelectedIndexChanged, AddressOf cbxValves_SelectedIndexChanged
        Else
            AddHandler cbx.SelectedIndexChanged, AddressOf cbxActuators_SelectedIndexChanged
        End If
    End Sub

    Public Sub ConfigureApplicationMode(boolControlChanged As Boolean, boolPressureIndependentChanged As Boolean)

        ' Only the differential and inlet pressure modes change this label; other modes keep its
        ' current text.
        Select Case ApplicationMode
            Case ValveApplicationMode.DifferentialPressure
                lblDifferentialPressure.Text = DalvirixTextTranslations.GetText("lblDifferentialPressure", "")
            Case ValveApplicationMode.InletPressure
                lblDifferentialPressure.Text = DalvirixTextTranslations.GetText("lblInletPressure", "")
        End Select

        ' Determine if form needs to be changed, or nothing has changed since last time
        If WasPressureIndependent <> IsPressureIndependent Then
            txtFlow.Text = String.Empty
            txtDiffPressure.Text = String.Empty
            txtDiffPressure.Text = String.Empty
            txtOutletPressure.Text = String.Empty
            txtCv.Text = String.Empty
            txtDiffPressure.BackColor = SystemColors.ControlLightLight
            txtOutletPressure.BackColor = SystemColors.ControlLightLight
        End If
        WasPressureIndependent = IsPressureIndependent
        txtDiffPressure.ReadOnly = False
        ' This stays True unless AM inlet-pressure mode finds no control chosen; it then decides
        ' whether the flow and pressure boxes are enabled.
        Dim boolNeedAppControl As Boolean = True
        lblFlowUnits.Text = DalvirixGlobals.Current.FlowUnitsText(ApplicationMode)
        Select Case DalvirixGlobals.Current.Region
            Case DalvirixRegion.AM
                Select Case ApplicationMode
                    Case ValveApplicationMode.InletPressure
                        ' Inlet pressure in AM always forces application index 1. Flow and
                        ' pressure input then needs a control selection past index 0.
                        cbxApplication.SelectedIndex = 1     ' Flow Through Valve (DP on Valve)

                        boolNeedAppControl = cbxControl.SelectedIndex > 0
                    Case ValveApplicationMode.DifferentialPressure
                        ' Differential pressure only fills in a default application when none is
                        ' selected and the list has items, so a user's choice is kept.
                        If cbxApplication.SelectedIndex = -1 AndAlso cbxApplication.Items.Count > 0 Then
                            cbxApplication.SelectedIndex = 1     ' Flow Through Valve (DP on Valve)
                        End If
                    Case ValveApplicationMode.Steam
                    Case ValveApplicationMode.Unknown
                        ' In unknown mode the pressure box is locked and shows fixed text instead
                        ' of accepting input.
                        txtDiffPressure.ReadOnly = True
                        txtDiffPressure.Text = "Only 5 - 50"
                End Select
            Case DalvirixRegion.EU
                'Nothing
        End Select

        ' The differential-pressure calculator appears only in AM and never for steam. The flow
        ' calculator is visible only for water and is disabled in unknown mode.
        btnCalcDifferentialPressure.Visible = (ApplicationMode <> ValveApplicationMode.Steam AndAlso DalvirixGlobals.Current.Region = DalvirixRegion.AM)
        btnCalcFlow.Enabled = (ApplicationMode <> ValveApplicationMode.Unknown)
        btnCalcFlow.Visible = (ApplicationMode = ValveApplicationMode.Water)
        txtFlow.Enabled = boolNeedAppControl
        txtDiffPressure.Enabled = txtFlow.Enabled
        cbxControl.Visible = (DalvirixGlobals.Current.Region = DalvirixRegion.AM)
        lblControl.Visible = cbxControl.Visible
        lblMaxTemp.Visible = (ApplicationMode <> ValveApplicationMode.Steam)
        cbxMaxTemp.Visible = lblMaxTemp.Visible
        ' The Cv box is hidden whenever the selection is pressure independent.
        txtCv.Visible = Not IsPressureIndependent
        lblCvUnits.Visible = txtCv.Visible

        ValveSizer.SetControlsVisible(New Control() {lblOutletPressure, txtOutletPressure, lblOutletPressureUnits}, False)

        ' Limits can be changed only for water when the selection is not pressure independent.
        cbxLimitsDiffPressure.Enabled = (ApplicationMode = ValveApplicationMode.Water AndAlso Not IsPressureIndependent)

        With ValveSizer
            ' When EvOnly() returns True, this hides the control, application, pressure, limits
            ' and pipe-size inputs together.
            .SetControlsVisible(New Control() {lblControl, cbxControl,
                                lblApplication, cbxApplication,
                                lblDifferentialPressure, txtDiffPressure, lblDiffPressureUnits, btnCalcDifferentialPressure,
                                lblLimits, cbxLimitsDiffPressure, lblPipeSize, cbxPipeSize}, Not EvOnly())
        End With
    End Sub

    Public Overrides Sub UnitsChanged()
        ' Existing filters are cleared before column names change, so no filter keeps using the
        ' old unit columns.
        ClearFormFilters()
        lblCvUnits.Text = DalvirixGlobals.Current.CvKvsUnitsText
        lblDiffPressureUnits.Text = DalvirixGlobals.Current.PressureUnitsText
        lblOutletPressureUnits.Text = DalvirixGlobals.Current.PressureUnitsText
        lblFlowUnits.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)

        If DalvirixGlobals.Current.AmUnitType = DalvirixAmUnitType.Imperial Then
            ValveBodySizeProperty = "ValveBodySize"
            ValveMaxTempProperty = "ValveMaxTemp"
            ActuatorValveCloseOffProperty = "ActuatorValveCloseOff"
        Else
            ValveBodySizeProperty = "ValveBodySizeMetric"
            ValveMaxTempProperty = "ValveMaxTempMetric"
            ActuatorValveCloseOffProperty = "ActuatorValveCloseOffMetric"
        End If

        ' The grid column binds to the chosen property plus "Text", for example
        ' ValveMaxTempMetricText in metric.
        dgcMaxTemp.DataPropertyName = ValveMaxTempProperty & "Text"

        ' Handlers are not added again because cbxPipeSize already received its handler in
        ' InitializeDropDowns.
        LoadDropDownFromEnumeration(cbxPipeSize, ValveBodySizeProperty, True, False)

        ConfigureApplicationMode(False, False)

        LoadValveGroups()
    End Sub

#End Region

#Region " Selection Changed Handlers "
    Private Sub chk_Checked(sender As Object, e As System.EventArgs)
        Dim intPiValveTypeSelectedCount As Integer
        Dim intSelectedMedium As Integer
        ' Text-box handlers are detached during this method and reattached at the end, so text
        ' changes made here do not reach them.
        RemoveTxtHandlers()
        Dim chk As CheckBox = CType(sender, CheckBox)

        'Update The member variable for mediam selected based on the triggering sender
        If chk.Name = BUTTERFLY Then
            mvarButterflyValveTypeSelected = chk.Checked
        End If

        ' If a "Pressure Independent" checkbox was selected, then ther must be a App_id when medium=water
        If chk.Checked AndAlso (chk.Name = PIV _
           Or chk.Name = EPIV _
           Or chk.Name = EV) Then

            IgnoreValveFilter += 1
            cbxMedium.SelectedItem = WaterText
            cbxApplication.SelectedValue = 2

            mvarPiccvTypeSelected = True
            mvarPresureIndependentSelectedCount += 1

            IgnoreValveFilter -= 1
        ElseIf (chk.Name = PIV OrElse chk.Name = EPIV OrElse chk.Name = EV) Then

            ' Unchecking one of them lowers the count. Only when the last one is cleared does the
            ' flag reset and the application selection clear.
            mvarPresureIndependentSelectedCount -= 1
            If mvarPresureIndependentSelectedCount = 0 Then
                mvarPiccvTypeSelected = False
                cbxApplication.SelectedIndex = -1
            End If

        End If

        ' The count goes up by one on check and down by one on uncheck, so it equals the number of
        ' checked body styles.
        mvarCountOfSelectedValveTypes += If(chk.Checked, 1, -1)

        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            ' In AM, checking a type while no pressure-independent type is selected clears the
            ' application choice.
            If chk.Checked AndAlso Not mvarPiccvTypeSelected Then
                IgnoreValveFilter += 1
                cbxApplication.SelectedIndex = -1
                IgnoreValveFilter -= 1
            End If

            'LRV, SRV, Fast Open, &  3-Way-Valves Do Not Support Steam 
            Dim boolRemoveSteam As Boolean = False

            If mvarCountOfSelectedValveTypes = 0 Then boolRemoveSteam = True


            ' The medium list keeps both water and steam when no type is checked or when any
            ' checked type is outside PIV, CCV, ZONE and EV. For example, with only PIV and CCV
            ' checked, the list drops to water alone.
            For Each chkTemp As CheckBox In GetBodyStyleCheckBoxes()
                If chkTemp.Checked AndAlso chkTemp.Name <> PIV AndAlso chkTemp.Name <> CCV AndAlso chkTemp.Name <> ZONE AndAlso chkTemp.Name <> EV Then
                    boolRemoveSteam = True
                    Exit For
                End If
            Next

            IgnoreValveFilter += 1
            If boolRemoveSteam Then
                intSelectedMedium = cbxMedium.SelectedIndex
                cbxMedium.Items.Clear()
                cbxMedium.Items.Add(WaterText)
                cbxMedium.Items.Add(SteamText)
                ' The earlier medium index is restored after the list is rebuilt, so a steam
                ' selection at index 1 is kept.
                cbxMedium.SelectedIndex = intSelectedMedium
            Else
                cbxMedium.Items.Clear()
                cbxMedium.Items.Add(WaterText)
                cbxMedium.SelectedIndex = 0
            End If
            IgnoreValveFilter -= 1
        Else
            ' Nothing for EU 
        End If

        FilterValves()

        AddTxtHandlers()
    End Sub

    Private Sub cbxValves_SelectedIndexChanged(sender As Object, e As System.EventArgs)
        ' This guard stops re-entry: filtering can change other combo boxes, and those changes
        ' would raise this handler again.
        If boolIgnoreIndexChanged Then
            Return
        End If
        boolIgnoreIndexChanged = True
        Dim cbx As ComboBox = CType(sender, ComboBox)
        FilterValves()
        ' A box the user has changed is removed from AutoSelectedComboBoxes.
        If AutoSelectedComboBoxes.Contains(cbx.Name) Then
            AutoSelectedComboBoxes.Remove(cbx.Name)
        End If

        boolIgnoreIndexChanged = False
    End Sub

    Private Sub nudWithin_ValueChanged(sender As Object, e As System.EventArgs)
        FilterValves()
    End Sub
#End Region

#Region " Select Records "
    Public Sub SelectValve(valveRow As DataRow)
        ' First the row in dgvValvesGroup whose ValveGroupKey matches is found. Its row index is
        ' then used as the row in dgvValves to search for the part number.
        Dim strValveGroupKey As String = SwDataRow.GetStringValue(valveRow, "ValveGroupKey", "", "")
        Dim intGridIndex As Integer = -1
        ' Find the starting row for our valve group
        For Each row As DataGridViewRow In dgvValvesGroup.Rows
            Dim rowView As DataRowView = CType(row.DataBoundItem, DataRowView)
            If SwDataRow.GetStringValue(rowView.Row, "ValveGroupKey", "", "") <> strValveGroupKey Then
                Continue For
            Else
                intGridIndex = row.Index
                Exit For
            End If
        Next
        ' If our first row is -1, we didn't find our group key anywhere, so quit
        If intGridIndex < 0 Then
            Exit Sub
        End If
        ' OK, now find the cell with our mfg part number in it and select it.
        Dim strMfgPartNumber As String = SwDataRow.GetStringValue(valveRow, "MfgPartNumber", "", "")
        For Each cell As DataGridViewCell In dgvValves.Rows(intGridIndex).Cells
            If cell.Value Is Nothing Then
                Continue For
            End If
            Dim strCellText As String = cell.Value.ToString
            ' Contains matches on substrings, so a cell whose text only includes the part number
            ' is still taken.
            If Not strCellText.Contains(strMfgPartNumber) Then
                Continue For
            End If
            'mfgpartnumber is in text, see if we put something in [] arround
            If strCellText.Contains(",") Then
                Dim strNewValue As String = String.Empty
                For Each strListMember In strCellText.Split(","c)
                    If strNewValue <> String.Empty Then strNewValue &= ","
                    If strListMember = strMfgPartNumber Then
                        strNewValue &= "[" & strListMember & "]"
                    Else
                        strNewValue &= strListMember
                    End If
                Next
                cell.Value = strNewValue
            End If
            ' Only the first matching cell is selected.
            cell.Selected = True
            Exit For
        Next
    End Sub

    Public Sub SelectActuator(strActuatorMfgPartNumber As String)
        For Each row As DataGridViewRow In dgvActuators.Rows
            ' The loop does not stop at a match, so every row whose first cell matches is
            ' selected, and the grid scrolls to the last one.
            If row.Cells(0).Value.ToString <> strActuatorMfgPartNumber Then
                Continue For
            Else
                row.Selected = True
                dgvActuators.FirstDisplayedScrollingRowIndex = row.Index
            End If
        Next
    End Sub
#End Region

#Region " Perform The Filter "
    Public Sub FilterValves()
        ' Filtering is skipped while any caller holds the counter or before the valve view exists.
        If IgnoreValveFilter <> 0 OrElse Valves Is Nothing OrElse Valves.ValveDataView Is Nothing Then
            Return
        End If

        ' The counter is raised during filtering, so drop-down changes made by
        ' FilterValveDropDowns cannot start a nested filter.
        IgnoreValveFilter += 1
        ' The count before filtering is recorded so that the message below appears only when this
        ' filter empties a list that had rows.
        Dim boolZeroValves As Boolean = Valves.ValveDataView.Count = 0
        Valves.SetApplicationFilter(GetValveApplicationFilter)
        Valves.SetValveFilter(GetValveFilter(String.Empty))
        FilterValveDropDowns()

        IgnoreValveFilter -= 1

        If Valves.ValveDataView.Count = 0 And Not boolZeroValves Then
            ' The pressure-independent case with Flow above 713 gets the errPIFlow message; every
            ' other empty result gets the general no-valves message.
            If IsPressureIndependent AndAlso Flow > 713 Then
                SwMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errPIFlow", ""))
            Else
                SwMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errNoValvesForSelection", ""))
            End If
        End If
    End Sub

    Private Sub FilterValveDropDowns()
        ' Drop-downs are trimmed against the valve view's underlying table, using GetValveFilter
        ' as the filter callback.
        Dim dt As DataTable = Valves.ValveDataView.Table

        ' AM and AP also trim pattern and body rating, and AM passes ValvePatternFlags for the
        ' pattern. Every region trims trim, connection, size and max temperature, with size and
        ' temperature also given their base column names.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            DalvirixComboBox.FilterDropDownTableOnDataTable("ValvePattern", cbxPattern, dt, AddressOf GetValveFilter, Nothing, Me, "ValvePatternFlags")
            DalvirixComboBox.FilterDropDownTableOnDataTable("ValveBodyRating", cbxBodyRating, dt, AddressOf GetValveFilter, Nothing, Me, "")
        ElseIf DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
            DalvirixComboBox.FilterDropDownTableOnDataTable("ValveBodyRating", cbxBodyRating, dt, AddressOf GetValveFilter, Nothing, Me, "")
            DalvirixComboBox.FilterDropDownTableOnDataTable("ValvePattern", cbxPattern, dt, AddressOf GetValveFilter, Nothing, Me, "")
        End If

        DalvirixComboBox.FilterDropDownTableOnDataTable("ValveBodyTrim", cbxValveBodyTrim, dt, AddressOf GetValveFilter, Nothing, Me, "")
        DalvirixComboBox.FilterDropDownTableOnDataTable("ValveConnection", cbxConnection, dt, AddressOf GetValveFilter, Nothing, Me, "")
        DalvirixComboBox.FilterDropDownTableOnDataTable(ValveBodySizeProperty, cbxBodySize, dt, AddressOf GetValveFilter, Nothing, Me, "ValveBodySize")
        DalvirixComboBox.FilterDropDownTableOnDataTable(ValveMaxTempProperty, cbxMaxTemp, dt, AddressOf GetValveFilter, Nothing, Me, "ValveMaxTemp")
    End Sub


#End Region

End Class
