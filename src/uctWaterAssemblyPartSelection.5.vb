' Drives the actuator and schedule side of a water valve assembly part selector. The selected
' valve feeds LoadActuators, which rebuilds the actuator grid and narrows its drop-downs. The
' chosen valve and actuator rows reach the schedule through AddToSchedule, from the add button, a
' grid double click or a manual selection dialog. GetApplicationParameters packages flow, pipe
' size and pressure values from the form for each schedule add or update. ClearFormFilters resets
' the filters while the Ignore counters are raised, and region settings change pipe sizes,
' drop-down columns and steam pressures.
Imports Aldenor.Data
Imports Aldenor.Dalvirix.Data

Partial Public Class uctWaterAssemblyPartSelection
  Inherits Aldenor.Dalvirix.DalvirixPartSelector

  ''' <summary>
  ''' Reset to zero, together with mvarButterflyValveTypeSelected, when ClearFormFilters unchecks
  ''' the body-style boxes.
  ''' </summary>
  Private mvarCountOfSelectedValveTypes As Integer
  Private mvarButterflyValveTypeSelected As Boolean

  ''' <summary>
  ''' Last non-empty actuator part number seen by LoadActuators; it is only overwritten with a
  ''' non-empty value, so after the list is rebuilt for another valve the earlier actuator is passed
  ''' to SelectActuator again.
  ''' </summary>
  Private mvarPreviouslySelectedActuator As String

#Region "Actuator"

  ''' <summary>
  ''' Rebuilds the actuator grid for the selected valve. With no valve part number the view and grid
  ''' are cleared. Otherwise the actuator table is loaded, limited by the valve's LAOnly flag, each
  ''' actuator drop-down is narrowed to the values in the new view, the rows are filtered and the
  ''' remembered actuator is reselected.
  ''' </summary>
  Private Sub LoadActuators()
    ' -- get the part number from the row since the user's language will affect the grid cell
    Dim previouslySelectedRowActuatorPartNumber = Not (Me.SelectedActuatorMfgPartNumber = String.Empty)
    If previouslySelectedRowActuatorPartNumber Then
      ' -- we cannot rely on the row to preserve the value       
      ' -- since we alwasy use the combo box, use it here to preseve the current state
      mvarPreviouslySelectedActuator = Me.SelectedActuatorMfgPartNumber
    End If

    Dim valvePartNumber = SelectedValveMfgPartNumber
    If (valvePartNumber = String.Empty) Then
      ActuatorsDataView = Nothing
      dgvActuators.DataSource = Nothing
    Else
      Dim onlyLa = SwDataRow.GetBooleanValue(SelectedValveRow, "LAOnly")
      ActuatorsDataView = ActuatorTable.LoadActuatorTable(valvePartNumber, onlyLa, Valves)

      ' A Nothing view returns before the drop-downs or grid source are touched.
      If (ActuatorsDataView Is Nothing) Then Exit Sub

      ' The counter stays raised across the whole batch of drop-down refills and is lowered just
      ' before the single FilterActuators call. Increments and decrements must stay paired or the
      ' counter never returns to zero.
      IgnoreActuatorFilter += 1

      ' ---placeholder for more disables
      For Each item In ActuatorComboBoxes
        FilterValveActuatorDropDowns(item.Value, item.Key, False, "")
      Next
      ' ----------                        
      FilterValveActuatorDropDowns(cbxCloseOff, "ActuatorValveCloseOff", False, ActuatorValveCloseOffProperty)
      FilterValveActuatorDropDowns(cbxAuxSwitch, "ActuatorAuxSwitches", False, "")
      FilterValveActuatorDropDowns(cbxPowerSource, "ActuatorPowerSourceFlags", False, "")
      FilterValveActuatorDropDowns(cbxActuatorSignalRange, "ActuatorSignalRange", False, "")
      FilterValveActuatorDropDowns(cbxSafetyFunction, "ActuatorDamperPreselect", False, "")

      IgnoreActuatorFilter -= 1

      FilterActuators()

      ' The handler is detached while the data source is replaced and the old actuator reselected,
      ' so binding and selection changes do not run it midway. It is reattached and then called
      ' once by hand so the add button reflects the final selection.
      RemoveHandler dgvActuators.SelectionChanged, AddressOf dgvActuators_SelectionChanged
      dgvActuators.DataSource = ActuatorsDataView

      If Not (mvarPreviouslySelectedActuator = String.Empty) Then
        Me.SelectActuator(mvarPreviouslySelectedActuator)
      End If

      AddHandler dgvActuators.SelectionChanged, AddressOf dgvActuators_SelectionChanged

      dgvActuators_SelectionChanged(Nothing, Nothing)
    End If
  End Sub

  ''' <summary>
  ''' Rebuilds the valve drop-downs from the current application view, as in
  ''' uctWaterAssemblyPartSelectionV2.
  ''' </summary>
  Private Sub ValvesApplicationDataView_Changed(sender As Object, e As EventArgs)
    For Each kvp As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
      FilterValveActuatorDropDowns(kvp.Value, kvp.Key, True)
    Next
    FilterValveActuatorDropDowns(cbxBodySize, "ValveBodySize", True, ValveBodySizeProperty)
    FilterValveActuatorDropDowns(cbxMaxTemp, "ValveMaxTemp", True, ValveMaxTempProperty)
    ' In AMER the pattern box uses the flags column and body rating its AMER column; elsewhere the
    ' plain pattern column and the EU rating column are used.
    If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
      FilterValveActuatorDropDowns(cbxBodyRating, "ValveBodyRating", True, "ValveBodyRating")
      FilterValveActuatorDropDowns(cbxPattern, "ValvePatternFlags", True, "ValvePattern")
    Else
      FilterValveActuatorDropDowns(cbxPattern, "ValvePattern", True, "ValvePattern")
      FilterValveActuatorDropDowns(cbxBodyRating, "ValveBodyRatingEu", True, "ValveBodyRatingEu")
    End If
  End Sub

  ''' <summary>
  ''' Limits a drop-down to the values of one column of the valve or actuator data, keeps the
  ''' user's choice while it is offered and picks a single remaining option.
  ''' </summary>
  Private Sub FilterValveActuatorDropDowns(ByVal cbx As ComboBox, ByVal strColumName As String, ByVal boolValves As Boolean, Optional ByVal strEnumerationName As String = "")
    ' An omitted enumeration name falls back to the column name; for example, the actuator boxes
    ' passed "" look values up under their own column.
    If strEnumerationName = String.Empty Then strEnumerationName = strColumName
    ' ToTable(True, column) yields the distinct values of one column. For actuators a fresh
    ' DataView over the underlying table is used, so rows hidden by ActuatorsDataView's own filter
    ' still contribute values. The actuator path needs ActuatorsDataView to be set.
    Dim dt As DataTable = If(boolValves, Valves.ValveApplicationDataView.ToTable(True, strColumName), New DataView(ActuatorsDataView.Table).ToTable(True, strColumName))
    FilterDropDowns(cbx, strColumName, dt, strEnumerationName, AutoSelectedComboBoxes)
    ' When nothing past index 0 is selected and the box holds exactly two items, index 1 is chosen
    ' and the box name is added to AutoSelectedComboBoxes once. With three or more items the user
    ' must choose.
    If cbx.SelectedIndex < 1 AndAlso cbx.Items.Count = 2 Then
      cbx.SelectedIndex = 1
      If Not AutoSelectedComboBoxes.Contains(cbx.Name) Then AutoSelectedComboBoxes.Add(cbx.Name)
    End If
  End Sub

  ''' <summary>
  ''' Adding to the schedule is possible only while a grid row is selected.
  ''' </summary>
  Private Sub dgvActuators_SelectionChanged(sender As Object, e As EventArgs)
    btnAddToSchedule.Enabled = dgvActuators.SelectedRows.Count > 0
  End Sub

  Private Sub dgvActuators_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvActuators.CellFormatting
    If (e.RowIndex < 0) Then Exit Sub
  End Sub

  Private Sub dgvActuators_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvActuators.CellContentClick
    If (e.RowIndex < 0) Then Exit Sub
  End Sub

#End Region

#Region "Application Parameters"

  ''' <summary>
  ''' The flags passed to ConfigureApplicationMode tell it which box changed: (False, False) for
  ''' medium, (True, False) for control and (False, True) for application.
  ''' </summary>
  Private Sub cbxMedium_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxMedium.SelectedIndexChanged
    ConfigureApplicationMode(False, False)
  End Sub

  Private Sub cbxControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxControl.SelectedIndexChanged
    ConfigureApplicationMode(True, False)
    ' A control change also recalculates Kv/Cv after the mode is reconfigured.
    CalculateKvCv()
  End Sub

  Private Sub cbxPressureIndependent_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxApplication.SelectedIndexChanged
    ConfigureApplicationMode(False, True)
  End Sub

#End Region

  ' used to open pipe sizer for AM
  Private Sub cbxPipeSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxApplication.SelectedIndexChanged
    ' Valve group handling is held off while the Cv values are adjusted, then the valve list is
    ' filtered once with the new values.
    IgnoreValveGroup += 1
    AdjustValveCvs()
    IgnoreValveGroup -= 1
    FilterValves()
  End Sub

  Private Sub lnkPivEnergyModeling_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkPivEnergyModeling.LinkClicked
    ValveSizer.SetPartSelectionModule(DalvirixPartSelectionType.PivEnergyModeling)
  End Sub

#Region "Filter"


  ''' <summary>
  ''' Returns the valve and actuator filters to their empty state. Each section raises its Ignore
  ''' counter while boxes are reset. Valves are filtered once afterwards, but actuators are not
  ''' refiltered here. Medium goes to its first item rather than -1, and the differential pressure
  ''' limit goes to its first item when it has any.
  ''' </summary>
  Public Overrides Sub ClearFormFilters()

    dgvValvesGroup.SuspendLayout()

    ' ----------------------------------------------------
    ' -- Valves ------------------------------------------
    IgnoreValveFilter += 1

    CalculationsForm = Nothing

    ' Body style
    For Each chk In GetBodyStyleCheckBoxes()
      chk.Checked = False
    Next
    mvarCountOfSelectedValveTypes = 0
    mvarButterflyValveTypeSelected = False

    ' medium
    ' --do not clear the medium, otherwise the filters will get wiped out
    If (cbxMedium.Items.Count > 0) Then cbxMedium.SelectedIndex = 0
    ' application            
    cbxControl.SelectedIndex = -1
    cbxApplication.SelectedIndex = -1

    txtCv.Text = ""
    txtDiffPressure.Text = ""
    txtFlow.Text = ""
    txtOutletPressure.Text = ""

    ' application
    For Each item In ValveComboBoxes
      item.Value.SelectedIndex = -1
    Next
    cbxBodySize.SelectedIndex = -1
    cbxMaxTemp.SelectedIndex = -1
    cbxBodyRating.SelectedIndex = -1
    cbxPattern.SelectedIndex = -1
    cbxPipeSize.SelectedIndex = -1
    If (cbxLimitsDiffPressure.Items.Count > 0) Then
      cbxLimitsDiffPressure.SelectedIndex = 0
    Else
      cbxLimitsDiffPressure.SelectedIndex = -1
    End If
    cbxLeakageRate.SelectedIndex = -1

    IgnoreValveFilter -= 1
    FilterValves()
    dgvValvesGroup.ResumeLayout()

    ' clear the current valve selection
    If dgvValves.SelectedCells.Count > 0 Then dgvValves.SelectedCells(0).Selected = False

    ' ----------------------------------------------------
    ' -- Actuators ---------------------------------------
    IgnoreActuatorFilter += 1

    dgvActuators.SuspendLayout()

    ' placeholder for more disables
    For Each item In ActuatorComboBoxes
      item.Value.SelectedIndex = -1
    Next
    ' --------
    cbxCloseOff.SelectedIndex = -1
    cbxAuxSwitch.SelectedIndex = -1
    cbxSafetyFunction.SelectedIndex = -1
    cbxActuatorSignalRange.SelectedIndex = -1
    cbxPowerSource.SelectedIndex = -1

    dgvActuators.ResumeLayout()

    IgnoreActuatorFilter -= 1

  End Sub

#End Region

#Region "Schedule"

#Region "Update Current Row"
  Private Sub btnUpdateSchedule_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdateSchedule.Click
    ' Updating needs both a valve and an actuator row; with either missing the click does nothing.
    ' Parameters are captured at click time through GetApplicationParameters.
    If (SelectedValveRow Is Nothing OrElse SelectedActuatorRow Is Nothing) Then Exit Sub

    ScheduleManager.UpdateCurrentValveAssemblyScheduleRow(SelectedValveRow, SelectedActuatorRow, GetApplicationParameters)
  End Sub

#End Region


#Region "Add To Schedule"

  Private Sub btnAddToSchedule_Click(sender As System.Object, e As System.EventArgs) Handles btnAddToSchedule.Click
    AddToSchedule(Me.SelectedValveRow, Me.SelectedActuatorRow, Me.ScheduleTableName)
  End Sub

  ''' <summary>
  ''' Routes a valve and actuator pair to the schedule. LAOnly valves go through the AddLaOnlyParts
  ''' dialog. Other valves are added as one assembly, possibly after a no-disc warning and followed
  ''' by a piping notice. A missing row means nothing happens.
  ''' </summary>
  Private Sub AddToSchedule(valveRow As DataRow, actuatorRow As DataRow, intScheduleTableName As ScheduleTableName)
    If (valveRow Is Nothing OrElse actuatorRow Is Nothing) Then Exit Sub

    Select Case SwDataRow.GetBooleanValue(valveRow, "LAOnly")
      Case True

        AddLaOnlyParts(valveRow, actuatorRow, intScheduleTableName)

      Case Else

        ' special check for G721A/G821A parts that have the pivot disk removed
        ' if the signal range includes a 0 to 10V, throw a warning

        If _
          SwDataRow.GetIntegerValue(valveRow, "ValveBodyStyle", 0, 0) = 2 AndAlso _
          SwDataRow.GetBooleanValue(valveRow, "ValveNoDisc") = True Then

          ' Applies only to valves whose ValveBodyStyle is 2 with ValveNoDisc set. The warning is
          ' needed when the actuator's signal range contains any of these codes wrapped in pipes;
          ' matching "|2|" cannot hit inside "|12|".
          Dim range0to10v() As Integer = {2, 3, 4, 5, 7, 9}
          Dim SignalRange As String = SwDataRow.GetStringValue(actuatorRow, "ActuatorSignalRange", "", "")
          Dim needsWarning As Boolean = False

          For Each item In range0to10v
            If SignalRange.Contains("|" & item.ToString & "|") Then
              needsWarning = True : Exit For
            End If
          Next

          ' The dialog shows only while the ignore setting is off. The tick box state is saved
          ' whatever the result, Cancel aborts the add, and any other result continues.
          If (needsWarning AndAlso Not DalvirixIgnoredSettings.IgnoreNoDiscWarning) Then

            Dim dlg As New Aldenor.Dalvirix.frmNoDiscWarning
            Dim ret As System.Windows.Forms.DialogResult = dlg.ShowDialog()
            DalvirixIgnoredSettings.IgnoreNoDiscWarning = dlg.chkConfirmAsk.Checked
            dlg.Dispose()
            If ret = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
          End If
        End If

        btnUpdateSchedule.Enabled = False

        Dim NewRow As ScheduleRow

        NewRow = ScheduleManager.AddValveAssemblyToSchedule(valveRow, actuatorRow, GetApplicationParameters, intScheduleTableName)

        If Not NewRow Is Nothing Then

          ' Only the dialog's tick box state is kept, in IgnorePipingInfo, and once set it
          ' suppresses later notices.
          If NewRow.HasPipingPackage AndAlso Not DalvirixIgnoredSettings.IgnorePipingInfo Then
            Dim dlg As New frmPipingForValve
            dlg.Initialize()
            Dim ret As DialogResult = dlg.ShowDialog()

            ' update settings
            DalvirixIgnoredSettings.IgnorePipingInfo = dlg.chkConfirmAsk.Checked
            dlg.Dispose()
          End If
        End If

    End Select

  End Sub

  ''' <summary>
  ''' Lets the user choose whether the valve, the actuator or both go to the schedule as separate LA
  ''' entries. Cancel adds nothing, and the dialog is disposed on both paths.
  ''' </summary>
  Public Sub AddLaOnlyParts(valveRow As DataRow, actuatorRow As DataRow, intScheduleTableName As ScheduleTableName)
    Dim dlg As New frmAddLaOnlyParts
    dlg.Initialize(SwDataRow.GetStringValue(valveRow, "MfgPartNumber"), SwDataRow.GetStringValue(actuatorRow, "MfgPartNumber"))

    If dlg.ShowDialog = DialogResult.Cancel Then

    Else
      If dlg.IncludeValve Then
        ' -- the chosen rows go in, from the grids or from the manual selection dialog
        ScheduleManager.AddLaValveAssemblyToSchedule(Me, valveRow, intScheduleTableName)
      End If
      If dlg.IncludeActuator Then
        ScheduleManager.AddLaActuatorAssemblyToSchedule(Me, actuatorRow, intScheduleTableName)
      End If
    End If
    dlg.Dispose()

  End Sub

#End Region

#End Region

  ''' <summary>
  ''' Builds the parameter object stored with a schedule row from the form's current values. In AMER
  ''' a non-zero pipe size value becomes imperial and metric display texts from lookup tables;
  ''' elsewhere the form's pipe size is copied.
  ''' </summary>
  Public Function GetApplicationParameters() As ValveApplicationParameters

    Dim obj As New ValveApplicationParameters

    obj.Flow = Flow
    obj.PipeSizeValue = PipeSizeValue

    ' amer pipe size datatype
    If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
      Dim imperial As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodySize", DalvirixRegion.AM)
      Dim metric As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodySizeMetric", DalvirixRegion.AM)

      ' if pipe size is set (amer)
      If Not (obj.PipeSizeValue = 0) Then
        obj.PipeSize = imperial.FindByValue(obj.PipeSizeValue).DefaultDisplayText
        obj.PipeSizeMetric = metric.FindByValue(obj.PipeSizeValue).DefaultDisplayText
      End If

    Else
      obj.PipeSize = Me.PipeSize
    End If

    ' Any mode other than Water and Steam leaves the pressure fields unset; only flow, pipe size
    ' and CvKvs are filled.
    Select Case ApplicationMode

      Case ValveApplicationMode.Water
        obj.DifferentialPressure = DifferentialPressure
        ' -- EMEA uses Vref 100%
        ' -- AMER uses Vref 60%
        Dim valveCv = SwDataRow.GetDoubleValue(SelectedValveRow, "ValveCvRating", 0.0#, 0.0#)
        Dim valveCv60 = SwDataRow.GetDoubleValue(SelectedValveRow, "ValveCvRating60", 0.0#, 0.0#)

        If (valveCv > 0.0#) Then
          ' Actual pressure drop is (flow / Cv) squared, rounded to two places; for example, flow
          ' 10 with Cv 4 gives 6.25. A zero or missing rating leaves the value unset.
          Dim dblActualDp = System.Math.Pow(obj.Flow / valveCv, 2)
          dblActualDp = System.Math.Round(dblActualDp, 2)
          obj.ActualDifferentialPressure = dblActualDp
        End If

        ' The same formula runs independently on ValveCvRating60, so either, both or neither
        ' actual value may be filled.
        If (valveCv60 > 0.0#) Then
          Dim dblActualDp = System.Math.Pow(obj.Flow / valveCv60, 2)
          dblActualDp = System.Math.Round(dblActualDp, 2)
          obj.ActualDifferentialPressure60 = dblActualDp
        End If

      Case ValveApplicationMode.Steam
        ' The DifferentialPressure property is taken as the inlet pressure here.
        Dim iP As Double = DifferentialPressure
        Dim dP As Double = 0.0#
        Dim oP As Double = 0.0#

        ' -- spielraten are 1 to 4
        ' -- EMEA uses spielrate 1
        ' -- AMER has rules to determine spielrate

        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
          DalvirixCalculations.CalculateAmSteamPressureDrop(iP, dP, oP, SelectedControl)
        Else
          oP = OutletPressure
          dP = iP - oP
        End If

        obj.InletPressure = iP
        obj.OutletPressure = oP
        obj.DifferentialPressure = dP

    End Select

    obj.CvKvs = CvKvs

    Return obj

  End Function


#Region "Double Click / Manual Add"

  ''' <summary>
  ''' Double-clicking a data row adds the selection just as the button does; header double clicks
  ''' are ignored.
  ''' </summary>
  Private Sub dgvActuators_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvActuators.CellDoubleClick
    If e.RowIndex < 0 Then Exit Sub
    btnAddToSchedule_Click(Nothing, Nothing)

  End Sub

  ''' <summary>
  ''' Adds an assembly picked in a manual dialog. The schedule table is chosen by comparing the
  ''' medium text with the translated water, steam and pressure independent texts, so the match
  ''' depends on the current language. An unmatched medium leaves without adding, and Using disposes
  ''' the form on every path.
  ''' </summary>
  Private Sub btnAddAssemblyManually_Click(sender As Object, e As EventArgs) Handles btnAddAssemblyManually.Click
    Using frm As New frmManuallySelectValveActuator
    frm.Initialize(Valves)
    Dim valveRow As DataRow
    Dim actuatorRow As DataRow
    Dim sched As ScheduleTableName
    Dim medium As String

    If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      ' On OK both combo boxes are read as DataRowView items to reach their rows.
      valveRow = CType(frm.cbxValves.SelectedItem, System.Data.DataRowView).Row
      actuatorRow = CType(frm.cbxActuators.SelectedItem, System.Data.DataRowView).Row

      medium = frm.cbxMedium.Text
      If medium = DalvirixTextTranslations.GetText("tpWater", "") Then
        sched = Aldenor.Dalvirix.ScheduleTableName.Water
      ElseIf medium = DalvirixTextTranslations.GetText("tpSteam", "") Then
        sched = Aldenor.Dalvirix.ScheduleTableName.Steam
      ElseIf medium = DalvirixTextTranslations.GetText("tpPressureIndependent", "") Then
        sched = Aldenor.Dalvirix.ScheduleTableName.PressureIndependent
      Else
        Exit Sub
      End If

      AddToSchedule(valveRow, actuatorRow, sched)

    End If
    End Using
  End Sub

#End Region
End Class
