Imports System.ComponentModel
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Data
Imports Aldenor.Linq
Imports Aldenor.Windows.Forms
Imports Aldenor.Types
Imports Aldenor.Dalvirix.WebServices.Helpers

Partial Public Class uctWaterAssemblyPartSelectionV3
    Inherits DalvirixPartSelector


#Region "Form Load And Global Variables"

    Private Sub LoadDropDownFromEnumeration(ByVal cbx As ComboBox, ByVal strColumName As String, ByVal boolForValves As Boolean, Optional ByVal boolAddHandlers As Boolean = True)

        '   Set the name of the combo box so we can find it later for deleted
        cbx.Name = strColumName

        Dim lutInfo As LookUpTable = LookUpTableDictionary.FindLookUpTable(strColumName, DalvirixGlobals.Current.Region)
        LoadDropDownFromLookUpTable(cbx, lutInfo)

        '   Only add handlers if told to do so. These should be false if this is being loaded for the filter
        If boolAddHandlers Then
            '   Logic for controls
            If boolForValves Then
                AddHandler cbx.SelectedIndexChanged, AddressOf cbxValves_SelectedIndexChanged
            Else
                AddHandler cbx.SelectedIndexChanged, AddressOf cbxActuators_SelectedIndexChanged
            End If
        End If


    End Sub

#Region "Configure App"

    Public Sub ConfigureApplicationMode(ByVal boolControlChanged As Boolean, ByVal boolPressureIndependentChanged As Boolean)

        Dim appMode As ValveApplicationMode = ApplicationMode

        Select Case appMode
            Case ValveApplicationMode.Water
                lblDifferentialPressure.Text = DalvirixTextTranslations.GetText("lblDifferentialPressure", "")
            Case ValveApplicationMode.Steam
                lblDifferentialPressure.Text = DalvirixTextTranslations.GetText("lblInletPressure", "")

        End Select

        '   Clear the form if differences. This will cause an event fires on value changed
        If WasPressureIndependent <> IsPressureIndependent Then
            txtFlow.Text = String.Empty
            txtDiffPressure.Text = String.Empty
            txtDiffPressureS2.Text = String.Empty
            txtOutletPressure.Text = String.Empty
            txtCv.Text = String.Empty

            txtDiffPressure.BackColor = SystemColors.ControlLightLight
            txtDiffPressureS2.BackColor = SystemColors.ControlLightLight
            txtOutletPressure.BackColor = SystemColors.ControlLightLight
        End If
        ' Recorded after the comparison, so the next call compares against this one.
        WasPressureIndependent = IsPressureIndependent

        '   Make sure it isn't frozen on
        txtDiffPressure.ReadOnly = False
        txtDiffPressureS2.ReadOnly = False

        Dim boolFlowTextBoxesEnabled As Boolean = True

        '   Set flow units
        lblFlowUnits.Text = DalvirixGlobals.Current.FlowUnitsText(appMode)
        lblFlowUnitsS2.Text = DalvirixGlobals.Current.FlowUnitsText(appMode)

        Dim EU As Boolean = (DalvirixGlobals.Current.Region = DalvirixRegion.EU)

        '   If meeting EU requirements
        Dim boolOutletPressureVisible As Boolean = False

        ' Outlet pressure and the steam, water and pressure independent adjustments below
        ' apply in the EU region only. Elsewhere outlet pressure stays hidden.
        If EU = True Then

            '   If steam, set internal flag used to calculate minimum, convert outlet pressure to EU
            boolOutletPressureVisible = (appMode = ValveApplicationMode.Steam)

            Select Case appMode
                Case ValveApplicationMode.Water
                    '   Int this situation, reset the outlet pressure if needed and ensure the steam flag is false.
                    '   Keeps min sizes from being calculated

                    If txtOutletPressure.Text <> String.Empty Then
                        txtOutletPressure.Text = String.Empty
                    End If

                    WasNotSteam = True

                Case ValveApplicationMode.Steam

                    WasNotSteam = False

                Case ValveApplicationMode.PressureIndependent

                    lblFlowUnitsS2.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.PressureIndependent)
                    txtDiffPressure.ReadOnly = True
                    ' In EU pressure independent mode, differential pressure shows fixed text
                    ' and sequence 2 copies it.
                    txtDiffPressure.Text = DalvirixTextTranslations.GetText("txtDifferentialPressure", "")
                    txtDiffPressureS2.ReadOnly = True
                    txtDiffPressureS2.Text = txtDiffPressure.Text
                    WasNotSteam = True

            End Select
        End If

        '   If no valves are selected and the app has been changed, set the butterfly flag
        If ButterflyControlSelected = False AndAlso _
            DalvirixGlobals.Current.NumberOfSelectedValves = 0 AndAlso _
            cbxApplication.SelectedIndex <> -1 AndAlso _
            cbxApplication.SelectedValue.ToString <> "-1" Then

            If cbxApplication.SelectedValue.ToString = "3" Then

                ButterflyControlSelected = True
            Else
                ButterflyControlSelected = False
            End If
        End If

        ' CBool of an enum is False only when its underlying value is 0.
        btnCalcFlow2.Enabled = CBool(appMode)
        btnCalcFlow2.Visible = ((appMode = ValveApplicationMode.Water) Or (appMode = ValveApplicationMode.PressureIndependent))

        txtFlow.Enabled = boolFlowTextBoxesEnabled
        txtFlowS2.Enabled = boolFlowTextBoxesEnabled
        txtDiffPressure.Enabled = txtFlow.Enabled
        txtDiffPressureS2.Enabled = txtDiffPressure.Enabled

        lblMaxTemp.Visible = appMode <> ValveApplicationMode.Steam
        cbxMaxTemp.Visible = lblMaxTemp.Visible

        '   In PICCV or if a 6WCCV type is selected, the Cv is independent of the application
        txtCv.Visible = Not IsPressureIndependent Or Pi6wccvTypeSelected
        lblCvUnits.Visible = txtCv.Visible

        '   Set Outlet Pressure Visibility
        Dim arrControls() As Control = {lblOutletPressure, txtOutletPressure, lblOutletPressureUnits}
        ValveSizer.SetControlsVisible(arrControls, boolOutletPressureVisible)

    End Sub

    Public Sub AcceptUserSelectedUnits()

        DalvirixGlobals.WriteLine("Accept User Selected Units", 0)

        '   Word of caution: Writing to the configuration file can cause error in the dummy designer because
        '   it cannot write to c:\, etc.  It is best to test this on the client machine.

        '   Check for empty items
        If cbxFlowUnits.SelectedItem Is Nothing OrElse cbxPressureUnits.SelectedItem Is Nothing Then
            Exit Sub
        End If

        ' Must run before SaveFlowUnits and LoadUnitsForWin change DisplayUnit. UnitsChanged
        ' converts the flow text boxes from this saved unit to the new one.
        ValveSizer.PreviousWaterUnits = DalvirixGlobals.Current.Units.FlowWater.DisplayUnit

        Dim flow As FlowWaterUnits.Units
        Dim pressure As PressureUnits.Units
        ' Matching is on the displayed text, so a change to those texts changes which unit is
        ' chosen. Unmatched text falls back to m3/h here and to kPa below.
        Select Case cbxFlowUnits.SelectedItem.ToString

            Case FlowM3hText.ToString
                flow = FlowWaterUnits.Units.m3h
                DalvirixGlobals.Current.FlowUnitsx = DalvirixFlowUnit.m3h

            Case FlowLhText.ToString
                flow = FlowWaterUnits.Units.lh
                DalvirixGlobals.Current.FlowUnitsx = DalvirixFlowUnit.lh

            Case FlowLmText.ToString
                flow = FlowWaterUnits.Units.lm
                DalvirixGlobals.Current.FlowUnitsx = DalvirixFlowUnit.lm

            Case FlowLsText.ToString
                flow = FlowWaterUnits.Units.ls
                DalvirixGlobals.Current.FlowUnitsx = DalvirixFlowUnit.ls

            Case Else
                flow = FlowWaterUnits.Units.m3h
                DalvirixGlobals.Current.FlowUnitsx = DalvirixFlowUnit.m3h

        End Select

        Select Case cbxPressureUnits.SelectedItem.ToString
            Case PressureKpaText.ToString
                pressure = PressureUnits.Units.kPa
            Case PressureBarText.ToString
                pressure = PressureUnits.Units.bar
            Case Else
                pressure = PressureUnits.Units.kPa
        End Select

        '   Write to the configuration file
        DalvirixGlobals.Current.Units.SaveFlowUnits(flow)
        DalvirixGlobals.Current.Units.SavePressureUnits(pressure)

        '   Load the units into the main program
        DalvirixGlobals.Current.Units.LoadUnitsForWin(DalvirixGlobals.Current)

        '   Units are now changed.  Make the changes to all controls
        IgnoreValveGroup += 1
        DalvirixGlobals.WriteLine("Units Changed " & IgnoreValveGroup.ToString, 1)
        UnitsChanged()
        DalvirixGlobals.WriteLine("Configure Units", 1)
        ScheduleManager.ConfigureUnits()
        DalvirixGlobals.WriteLine("Filter Valves", 1)
        FilterValves()

        IgnoreValveGroup -= 1
        DalvirixGlobals.WriteLine("Load Valve Groups From Accept User Units", 1)
        LoadValveGroups()

    End Sub

    Public Overrides Sub UnitsChanged()

        DalvirixGlobals.WriteLine("Units Changed Sub", 0)

        ' With no valve types selected, the filters are cleared and ConfigureApplicationMode
        ' runs at the end to reset the form.
        If NoValveTypesSelected Then
            ClearFormFilters()
        End If

        ' Both unit boxes follow the chosen units; held off so that they are not taken as a new choice.
        IgnoreValveFilter += 1
        cbxFlowUnits.SelectedItem = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)
        cbxPressureUnits.SelectedItem = DalvirixGlobals.Current.PressureUnitsText
        IgnoreValveFilter -= 1

        lblCvUnits.Text = DalvirixGlobals.Current.CvKvsUnitsText & " " & DalvirixTextTranslations.GetText("lblFlowUnitsM3h", "")
        lblCvUnitsS2.Text = DalvirixGlobals.Current.CvKvsUnitsText & " " & DalvirixTextTranslations.GetText("lblFlowUnitsM3h", "")
        lblDiffPressureUnitsS2.Text = DalvirixGlobals.Current.PressureUnitsText
        lblOutletPressureUnits.Text = DalvirixGlobals.Current.PressureUnitsText
        lblFlowUnitsS2.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)

        If NoValveTypesSelected = False Then

            If txtFlow.Text <> String.Empty AndAlso IsNumeric(txtFlow.Text) Then
                ' Text in txtFlow that CDbl cannot parse is left as typed and is not converted.
                ' The value is converted from PreviousWaterUnits to the new display unit so
                ' the same physical flow is kept.
                Dim dblFlow As Double = CDbl(txtFlow.Text)
                dblFlow = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow, CInt(ValveSizer.PreviousWaterUnits), CInt(DalvirixGlobals.Current.Units.FlowWater.DisplayUnit))
                txtFlow.Text = dblFlow.ToString
            End If

            If txtFlowS2.Text <> String.Empty AndAlso IsNumeric(txtFlowS2.Text) Then
                Dim dblFlow As Double = CDbl(txtFlowS2.Text)
                dblFlow = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow, CInt(ValveSizer.PreviousWaterUnits), CInt(DalvirixGlobals.Current.Units.FlowWater.DisplayUnit))
                txtFlowS2.Text = dblFlow.ToString
            End If
        End If

        DalvirixGlobals.WriteLine("No Valves Selected - Load Valve Groups", 0)

        If NoValveTypesSelected Then
            ' Form is cleared. Load the valve groups by calling with False (shows entire list in PICCV and none are selected)
            ConfigureApplicationMode(False, False)
        End If

    End Sub

#End Region

#End Region

#Region "Handlers"

    Private Sub cbxPattern_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Public Sub EnablePreselects()
        ' With no pattern chosen, every preselection item is enabled.
        If cbxPattern.SelectedIndex = -1 Then
            PreselectionItems.EnableAll()
        Else
            Dim pattern As Integer = SwInteger.Parse(cbxPattern.SelectedValue.ToString, 0, "")
            PreselectionItems.EnableByPattern(pattern)
        End If


    End Sub

    Private Sub chk_Checked(ByVal sender As Object, ByVal e As EventArgs)

        ' Text handlers stay removed for the whole method and are re-added at the end. Every
        ' path must reach AddTxtHandlers.
        RemoveTxtHandlers()
        Dim chk As CheckBox = DirectCast(sender, CheckBox)
        Dim vpi As ValvePreselectionItem = DirectCast(chk.Tag, ValvePreselectionItem)

        '   Individual checkbox changed. Set a variable that says the user has selected something,
        '   set the controls so they are not available, and remove the events that are fired when a control changes
        '   If application changes
        '   Response is to fire FilterValves which backs up the units and restores the value group
        '   Adding handlers causes an extra "IsVisibleChanged" event to be raised for each control.  Removing handlers
        '   does not cause an event to be raised.

        '   This code is called after checked has changed.

        '   Butterfly logic is complex:
        '   Control types are M, NM, M and NM can be selected
        '   Shut-off types are G and Q, G and Q can be selected
        '   No valve type is butterfly, butterfly control only
        '   M and NM can be selected together
        '   G and Q can be selected together
        '   Clear all other types selected (if there are other types selected)
        '   Only G, Q, M, and NM can be selected with other types.  If any other type is selected, remove these 4 from selection
        '   Only M, NM can be selected in Europe
        '   If butterfly valve is being deselected and other valve types are not selected, then clear the medium list

        '   Set the checked settings
        If vpi.Style = ValveBodyStyle.Butterfly Then
            If vpi.ButterflyControl = True Then
                ButterflyControlSelected = chk.Checked
            ElseIf vpi.ButterflyControl = False Then
                ButterflyShutOffSelected = chk.Checked
            End If
        End If

        If vpi.Style = ValveBodyStyle.Globe Then
            GlobeValveTypeSelected = chk.Checked
        End If
        If vpi.Style = ValveBodyStyle.CCV6W Then
            SixWayCcvTypeSelected = chk.Checked
        End If

        '   This applies to all new valve types that have adjustable flows
        If vpi.Style = ValveBodyStyle.PIFLV Then
            PiflvTypeSelected = chk.Checked
            DalvirixGlobals.Current.PiflvSelected = chk.Checked
        End If

        If vpi.Style = ValveBodyStyle.PIQCV Then
            PiqcvTypeSelected = chk.Checked
            DalvirixGlobals.Current.PiqcvSelected = chk.Checked
        End If

        If vpi.Style = ValveBodyStyle.PI6WCCV Then
            Pi6wccvTypeSelected = chk.Checked
            DalvirixGlobals.Current.Pi6wccvSelected = chk.Checked
        End If

        '   Change to pressure independent and set to water if it is one of many Pi types and is checked
        If chk.Checked AndAlso vpi.Application(0) = ValveApplication.PressureIndependent Then
            ' Filtering is held off while the medium and application are set, so FilterValves
            ' runs once at the end instead of once per change.
            IgnoreValveFilter += 1
            cbxMedium.SelectedItem = WaterText
            cbxApplication.SelectedValue = 2
            PiccvTypeSelected = True
            ' Counts checked pressure independent types. PiccvTypeSelected and the application
            ' selection are cleared only when the last one is unchecked, which relies on every
            ' check being matched by one uncheck event.
            PresureIndependentSelectedCount += 1
            IgnoreValveFilter -= 1
        ElseIf vpi.Application(0) = ValveApplication.PressureIndependent Then

            '   If one is unchecked, decrement the pressure independent selected count
            IgnoreValveFilter += 1
            PresureIndependentSelectedCount -= 1
            If PresureIndependentSelectedCount = 0 Then
                PiccvTypeSelected = False
                cbxApplication.SelectedIndex = -1
            End If
            IgnoreValveFilter -= 1
        End If

        ' Unchecking a box in the loops below raises this handler again, and that nested call
        ' decrements the count for that box.
        CountOfSelectedValveTypes += If(chk.Checked, 1, -1)
        DalvirixGlobals.Current.NumberOfSelectedValves = CountOfSelectedValveTypes

        ' Butterfly control and butterfly shut-off exclude each other: checking one unchecks
        ' the other.
        If CountOfSelectedValveTypes > 1 Then

            '   Only check the element if there is more than one checked and it is a butterfly. Setting the butterfly types to
            '   false also  sets the butterfly control selected value to false and triggers another event
            If chk.Checked AndAlso vpi.Style = ValveBodyStyle.Butterfly AndAlso vpi.ButterflyControl = False Then
                For Each pi As ValvePreselectionItem In PreselectionItems
                    If pi.Style = ValveBodyStyle.Butterfly AndAlso pi.ButterflyControl = True Then
                        pi.CheckBox.Checked = False
                    End If
                Next
            ElseIf chk.Checked AndAlso vpi.Style = ValveBodyStyle.Butterfly AndAlso vpi.ButterflyControl = True Then
                For Each pi As ValvePreselectionItem In PreselectionItems
                    If pi.Style = ValveBodyStyle.Butterfly AndAlso pi.ButterflyControl = False Then
                        pi.CheckBox.Checked = False
                    End If
                Next
            End If
        End If

        '   Change the flow unit on the second screen if one item is selected
        If DalvirixGlobals.Current.NumberOfSelectedValves = 1 Then
            Select Case vpi.Style
                Case ValveBodyStyle.PIQCV
                    lblFlowUnitsS2.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.PressureIndependent)
                Case ValveBodyStyle.PI6WCCV
                    lblFlowUnitsS2.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.PressureIndependent)
                Case ValveBodyStyle.PICCV, ValveBodyStyle.EPIV, ValveBodyStyle.EV
                    lblFlowUnitsS2.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.PressureIndependent)
                Case Else
                    If ApplicationMode = ValveApplicationMode.Water Then
                        lblFlowUnitsS2.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)
                    End If
            End Select
        Else
            If ApplicationMode = ValveApplicationMode.Water Then
                lblFlowUnitsS2.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)
            End If
        End If

        '   Clear mediums if no valves are selected
        If ButterflyValveTypeOnlyEu Then

            '   There are no butterfly valves in Europe.  If only butterfly is selected in Europe,
            '   mediums should be cleared and all values should be available
            IgnoreValveFilter += 1
            cbxMedium.SelectedItem = WaterText
            IgnoreValveFilter -= 1
        End If

        lblOperatingMode.Visible = GlobeValveTypeOnly
        cbxOperatingMode.Visible = GlobeValveTypeOnly

        '   These should be available if any one or more mix of valve types is selected
        '   If a non steam type is selected, it is not available
        If GlobeValveTypeOnly OrElse CountOfSelectedValveTypes = 0 Then
            IgnoreValveFilter += 1
            If cbxMedium.FindStringExact(SteamText) = -1 Then
                cbxMedium.Items.Add(SteamText)
            End If
            IgnoreValveFilter -= 1
        Else
            IgnoreValveFilter += 1
            If cbxMedium.FindStringExact(SteamText) <> -1 Then
                cbxMedium.Items.Remove(SteamText)
            End If
            cbxMedium.SelectedItem = WaterText
            IgnoreValveFilter -= 1
        End If

        ' Both layouts end at the same bottom edge: 140 + 229 = 369 and 127 + 242 = 369.
        If Pi6wccvTypeSelected AndAlso CountOfSelectedValveTypes = 1 Then
            dgvValvesGroup.Height = 229
            dgvValvesGroup.Location = New Point(6, 140)
        Else
            dgvValvesGroup.Height = 242
            dgvValvesGroup.Location = New Point(6, 127)
        End If

        EnableSequence2Controls()

        FilterValves()

        AddTxtHandlers()

    End Sub

    Private Sub EnableSequence2Controls()
        '   Sequence 2 control values
        Dim arrSeq2GraphicControls() As Control = {lblMedium, cbxMedium, lblFlow, txtFlow, lblFlowUnits, btnCalcFlow2, _
                                      lblDifferentialPressure, lblDiffPressureUnits, txtDiffPressure, cbxFlowUnits, cbxPressureUnits}
        Dim arr2ndGraphControls() As Control = {lblSequence1, lblSequence2, lblMediumS2, cbxMediumS2, lblFlowS2, txtFlowS2, _
                                      lblFlowUnitsS2, btnCalcFlowS2, lblDifferentialPressureS2, lblDiffPressureUnitsS2, _
                                      txtDiffPressureS2, txtCvS2, lblCvUnitsS2}

        '   Configure second screen
        Dim boolSixWayOnly As Boolean = CountOfSelectedValveTypes = 1 And (SixWayCcvTypeSelected Or Pi6wccvTypeSelected)
        SixWayTypeOnlySelected = boolSixWayOnly
        For Each ctl As Control In arr2ndGraphControls

            ctl.Visible = boolSixWayOnly
            lblEffectiveDpvS2.Visible = boolSixWayOnly
            dgvValvesEffectiveDpvS2.Visible = boolSixWayOnly


        Next

        '   Clear controls if not in use
        If Not boolSixWayOnly Then
            Dim arrTextBoxes() As TextBox = {txtFlowS2, txtDiffPressureS2, txtCvS2}
            For Each ctl As TextBox In arrTextBoxes
                ctl.Clear()
            Next
        End If

        ' Equal X positions of lblMedium and lblMediumS2 mark the shifted layout. The checks
        ' keep repeated calls from shifting twice. lblMedium is in the array, so the whole
        ' group must move together or the test no longer holds. For example, a control at X =
        ' 10 moves to 130 and back.
        If boolSixWayOnly AndAlso lblMedium.Location.X <> lblMediumS2.Location.X Then
            For Each ctl As Control In arrSeq2GraphicControls
                ctl.Location = New Point(ctl.Location.X + 120, ctl.Location.Y)
            Next
        ElseIf boolSixWayOnly = False AndAlso lblMedium.Location.X = lblMediumS2.Location.X Then
            For Each ctl As Control In arrSeq2GraphicControls
                ctl.Location = New Point(ctl.Location.X - 120, ctl.Location.Y)
            Next
        End If
    End Sub

    '   Dropdown index changes

    Private Sub cbxValves_SelectedIndexChanged(sender As Object, e As EventArgs)
        '   Do not continue if this has been set
        If boolIgnoreIndexChanged Then Exit Sub

        '   Remove possibility of duplicate events
        boolIgnoreIndexChanged = True
        ' The guard is set before FilterValves, because refiltering the dropdowns can change
        ' this combo box and raise the handler again.
        Dim cbx As ComboBox = DirectCast(sender, ComboBox)
        FilterValves()
        ' After a user change, the combo box is no longer counted as auto-selected.
        If AutoSelectedComboBoxes.Contains(cbx.Name) Then
            AutoSelectedComboBoxes.Remove(cbx.Name)
        End If
        boolIgnoreIndexChanged = False
    End Sub

    Private Sub cbxMedium_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxMedium.SelectedIndexChanged
        ConfigureApplicationMode(False, False)
    End Sub

    Private Sub cbxPressureIndependent_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxApplication.SelectedIndexChanged
        ConfigureApplicationMode(False, True)
    End Sub

    Private Sub cbxOperatingMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxOperatingMode.SelectedIndexChanged
        ' Only the third entry selects diverting mode. ActuatorValveCloseOffProperty then
        ' names the close-off column to use for diverting.
        If cbxOperatingMode.SelectedIndex = 2 Then
            IsOperatingModeDiverting = True
            ActuatorValveCloseOffProperty = "ActuatorValveCloseOffDiverting"
        Else
            IsOperatingModeDiverting = False
            ActuatorValveCloseOffProperty = "ActuatorValveCloseOff"

        End If
    End Sub

    Private Sub nudWithin_ValueChanged(sender As Object, e As EventArgs)
        FilterValves()
    End Sub

#End Region

#Region "Zoom Item"

    Public Sub SelectValve(ByVal valveRow As DataRow)

        Dim valvePn As String = SwDataRow.GetStringValue(valveRow, "ValveGroupKey", "", "")
        Dim valveIndex As Integer = -1

        '   Look through the grid for the row that has this ValveGroupKey and store the row index
        '   This is from the first screen
        For Each row As DataGridViewRow In dgvValvesGroup.Rows
            Dim dataValueRow As DataRowView = DirectCast(row.DataBoundItem, DataRowView)
            If SwDataRow.GetStringValue(dataValueRow.Row, "ValveGroupKey", "", "") = valvePn Then
                valveIndex = row.Index
            End If
        Next

        '   Search for the part number in the application matrix starting with the application in row DataRowValve.IdxApplication + 1
        '   This is the second screen
        If valveIndex < 0 Then
            Exit Sub
        End If

        '   There should now be a row id that is equal to the row in the group row
        Dim isQcv As Boolean = SwDataRow.GetEnumValue(Of ValveBodyStyle)(valveRow, "ValveBodyStyle", ValveBodyStyle.Unknown, ValveBodyStyle.Unknown) = ValveBodyStyle.QCV
        Dim CvRequired As Double = SwDataRow.GetDoubleValue(valveRow, "ValveCvRating", 0, 0)
        Dim searchPartNumber As String = SwDataRow.GetStringValue(valveRow, "MfgPartNumber", "", "")
        ' The row index from dgvValvesGroup is used directly in dgvValves. Both grids must
        ' list rows in the same order.
        For Each cell As DataGridViewCell In dgvValves.Rows(valveIndex).Cells
            Dim cellValue As Object = cell.Value
            If cellValue IsNot Nothing Then
                Dim cellText As String = cellValue.ToString
                If cellText.Contains(searchPartNumber) Then
                    '   For QCV, the cell has to also be highlighted with the cv value if they both are contained in the strCellText.
                    '   For all other types, the cell is highlighted if the part number is contained in the strCellText

                    If isQcv AndAlso CvRequired <> Valves.GetValueFromHeaderText(dgvValves.Columns(cell.ColumnIndex).HeaderText) Then
                        Continue For
                    End If

                    ' In a comma list only the exact matching part is bracketed. For example,
                    ' "A,B,C" with B becomes "A,[B],C".
                    If cellText.Contains(",") Then
                        Dim replacementText As String = String.Empty
                        For Each part As String In cellText.Split(","c)
                            If replacementText <> String.Empty Then
                                replacementText &= ","
                            End If
                            If part = searchPartNumber Then
                                replacementText &= "[" & part & "]"
                            Else
                                replacementText &= part
                            End If
                        Next
                        cell.Value = replacementText
                    End If

                    cell.Selected = True
                    ' Only the first matching cell in the row is selected.
                    Exit For

                End If
            End If
        Next

    End Sub

    Public Sub SelectActuator(ByVal strActuatorMfgPartNumber As String)
        For Each row As DataGridViewRow In dgvActuators.Rows
            ' Matches on the first column. Every matching row is selected and scrolled to, so
            ' the last match ends up at the top.
            If row.Cells(0).Value.ToString = strActuatorMfgPartNumber Then
                row.Selected = True
                dgvActuators.FirstDisplayedScrollingRowIndex = row.Index
            End If
        Next
    End Sub

#End Region

#Region "Filtering"

    Public Sub FilterValves()

#Region "Did Not Use Delegate"

        ' IgnoreValveFilter is a counter, not a flag, so callers can nest their own increments
        ' around several combo box changes and have this method do nothing until every one of
        ' them has been undone. Setting the filters below can raise change events that call
        ' back here; the increment keeps those nested calls out.
        If IgnoreValveFilter <> 0 OrElse Valves Is Nothing OrElse Valves.ValveDataView Is Nothing Then Exit Sub
        IgnoreValveFilter += 1

        ' Captured before filtering, so the "no valves" message only appears when this pass
        ' emptied a list that had rows. A list that was already empty does not prompt again on
        ' every change.
        Dim boolZeroValves As Boolean = Valves.ValveDataView.Count = 0

        '   The filters are More to Less restrictive and Valves.ValveDataView has a link to Valves.ValveApplicationDataView
        Valves.SetApplicationFilter(GetValveApplicationFilter())
        Valves.SetValveFilter(GetValveFilter(""))

        '   Start the filter chain with the valves dataview's table
        FilterValveDropDowns()

        ' The guard is released before the messages, so anything raised while a message box is
        ' open can filter again.
        IgnoreValveFilter -= 1

        '   If there are no more rows left in the datatable, indicate so
        If Valves.ValveDataView.Count = 0 And boolZeroValves = False Then
            Dim boolErrCheck As Boolean = False
            If ApplicationMode = ValveApplicationMode.Steam And Valves.ValveApplicationDataView.Count > 0 Then


                '   Check for the steam velocity in EU. Calculate units with internal OM units.
                Dim dblFlow As Double = Flow

                ' Flow, DifferentialPressure and OutletPressure are read here. Outlet pressure
                ' is only visible in EU steam mode.
                Dim dn As Double = DalvirixCalculations.CalculateSteamMinDN(dblFlow, DifferentialPressure, OutletPressure)

                '   Return the minimum body size index and set a filter.
                '   The app data view is the start of the looong chain of filters
                If dn > 0 Then
                    Dim intBodySize As Integer = DalvirixCalculations.FindMinBodySizeValue(dn)
                    ' A result of 0 is treated as no body size being large enough for the
                    ' computed DN.
                    If intBodySize = 0 Then
                        DalvirixMessageBox.ShowError(DalvirixTextTranslations.GetText("errEuSteamVelocityCheck", ""))
                        boolErrCheck = True
                    Else

                        With Valves.ValveApplicationDataView
                            ' Appended with AND, so the minimum body size narrows the
                            ' application filter already in place rather than replacing it.
                            .RowFilter &= " AND ValveBodySize >= " & intBodySize.ToString
                        End With

                        '   If the size is too large, there might be no valves
                        If Valves.ValveApplicationDataView.Count = 0 Then
                            DalvirixMessageBox.ShowError(DalvirixTextTranslations.GetText("errEuSteamVelocityCheck", ""))
                            boolErrCheck = True
                        End If
                    End If

                End If
            End If

            ' Stops a second message from showing after the steam velocity error.
            If Not boolErrCheck Then
                Dim strUnits As String = String.Empty

                Select Case DalvirixGlobals.Current.Units.FlowWater.DisplayUnit
                    Case FlowWaterUnits.Units.lh : strUnits = "lblFlowUnitsLh"
                    Case FlowWaterUnits.Units.lm : strUnits = "lblFlowUnitsLm"
                    Case FlowWaterUnits.Units.ls : strUnits = "lblFlowUnitsLs"
                    Case FlowWaterUnits.Units.m3h : strUnits = "lblFlowUnitsm3h"
                End Select

                ' The checks run in order: the pressure independent flow limit first, then the
                ' range message for whichever single type is selected, then the generic
                ' message.
                If IsPressureIndependent AndAlso Flow > 713 Then
                    SwMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errPIFlow", ""))
                ElseIf PiqcvValveTypeOnly Then
                    ' Builds "errRange1 <min> <units> errRange2 <max> <units>". Both bounds
                    ' are converted from a fixed source unit code into the current display
                    ' unit.
                    Dim strMessage As String = DalvirixTextTranslations.GetText("errRange1", "") & " " & _
                                    DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Valves.MinVMaxPiqcv, 4, _
                                    CInt(DalvirixGlobals.Current.Units.FlowWater.DisplayUnit)).ToString("F2") & " " & _
                                    DalvirixTextTranslations.GetText(strUnits, "") & " " & _
                                    DalvirixTextTranslations.GetText("errRange2", "") & " " & _
                                    DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Valves.MaxVMaxPiqcv, 4, _
                                    CInt(DalvirixGlobals.Current.Units.FlowWater.DisplayUnit)).ToString("F2") & " " & _
                                    DalvirixTextTranslations.GetText(strUnits, "")

                    SwMessageBox.ShowMessage(strMessage)
                ElseIf Pi6wccvValveTypeOnly Then
                    Dim strMessage As String = DalvirixTextTranslations.GetText("errRange1", "") & " " & _
                                    DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Valves.MinV0Pi6wccv, 5, _
                                    CInt(DalvirixGlobals.Current.Units.FlowWater.DisplayUnit)).ToString("F2") & " " &
                                    DalvirixTextTranslations.GetText(strUnits, "") & " " & _
                                    DalvirixTextTranslations.GetText("errRange2", "") & " " & _
                                    DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Valves.MaxVNomPi6wccv, 5, _
                                    CInt(DalvirixGlobals.Current.Units.FlowWater.DisplayUnit)).ToString("F2") & " " & _
                                    DalvirixTextTranslations.GetText(strUnits, "")

                    SwMessageBox.ShowMessage(strMessage)
                ElseIf PiflvValveTypeOnly Then
                    Dim strMessage As String = DalvirixTextTranslations.GetText("errRange1", "") & " " &
                                    DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(276, 4,
                                    CInt(DalvirixGlobals.Current.Units.FlowWater.DisplayUnit)).ToString("F2") & " " &
                                    DalvirixTextTranslations.GetText(strUnits, "") & " " &
                                    DalvirixTextTranslations.GetText("errRange2", "") & " " &
                                    DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(3960, 4,
                                    CInt(DalvirixGlobals.Current.Units.FlowWater.DisplayUnit)).ToString("F2") & " " &
                                    DalvirixTextTranslations.GetText(strUnits, "")

                    SwMessageBox.ShowMessage(strMessage)

                Else
                    SwMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errNoValvesForSelection", ""))
                End If
            End If
        End If

#End Region

    End Sub


    Private Sub FilterValveDropDowns()
        '   The filters are More to Less restrictive
        Dim tbl As DataTable = Valves.ValveDataView.Table

        ' EU uses the EU and PN rating columns, leakage and operating mode. AP uses body
        ' rating and pattern. Other regions get only the shared dropdowns below.
        If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then

            DalvirixComboBox.FilterDropDownTableOnDataTable("ValveBodyRatingEu", cbxBodyRating,
                                                          tbl,
                                                          AddressOf GetValveFilter,
                                                          Nothing,
                                                          Me, "ValveBodyRatingEu")

            DalvirixComboBox.FilterDropDownTableOnDataTable("ValveBodyRatingPnFlags", cbxBodyRatingPn,
                                                          tbl,
                                                          AddressOf GetValveFilter,
                                                          Nothing,
                                                          Me, "ValveBodyRatingPnFlags")

            DalvirixComboBox.FilterDropDownTableOnDataTable("ValveLeakage", cbxLeakageRate,
                                                          tbl,
                                                          AddressOf GetValveFilter,
                                                          Nothing,
                                                          Me, "")


            DalvirixComboBox.FilterDropDownTableOnDataTable("ValveOperatingModeFlags", cbxOperatingMode,
                                                          tbl,
                                                          AddressOf GetValveFilter,
                                                          Nothing,
                                                          Me, "ValveOperatingModeFlags")

            '   This is not typical.  PI dropdowns are false in EU
            If cbxApplication.SelectedIndex = -1 Then
                ' Loaded only while nothing is selected, so the user's application choice is
                ' not reset. No handler is attached.
                LoadDropDownFromEnumeration(cbxApplication, "ValvePressureIndependentFlags", True, False)
            End If

        ElseIf DalvirixGlobals.Current.Region = DalvirixRegion.AP Then

            DalvirixComboBox.FilterDropDownTableOnDataTable("ValveBodyRating", cbxBodyRating,
                                                          tbl,
                                                          AddressOf GetValveFilter,
                                                          Nothing,
                                                          Me, "")

            DalvirixComboBox.FilterDropDownTableOnDataTable("ValvePattern", cbxPattern,
                                                          tbl,
                                                          AddressOf GetValveFilter,
                                                          Nothing,
                                                          Me, "")

        End If

        DalvirixComboBox.FilterDropDownTableOnDataTable("ValveConnection", cbxConnection,
                                                          tbl,
                                                          AddressOf GetValveFilter,
                                                          Nothing,
                                                          Me, "")

        ' The column comes from ValveBodySizeProperty at run time, so the dropdown follows
        ' whichever size column that property names. The same applies to ValveMaxTempProperty
        ' below.
        DalvirixComboBox.FilterDropDownTableOnDataTable(ValveBodySizeProperty, cbxBodySize,
                                                      tbl,
                                                      AddressOf GetValveFilter,
                                                      Nothing,
                                                      Me, "ValveBodySize")

        DalvirixComboBox.FilterDropDownTableOnDataTable(ValveMaxTempProperty, cbxMaxTemp,
                                                      tbl,
                                                      AddressOf GetValveFilter,
                                                      Nothing,
                                                      Me, "ValveMaxTemp")

    End Sub


#End Region


End Class
