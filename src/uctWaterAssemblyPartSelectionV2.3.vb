' Drives a water-valve part-selection screen in which body-style checkboxes, application, medium
' and unit settings build filters over the inherited Valves data view, and the grids and
' drop-downs are narrowed to match. Checkbox clicks go through chk_Checked, which adjusts the
' medium and application combos, shows or hides the second-sequence inputs through
' EnableSequence2Controls and then calls FilterValves. Unit changes go through UnitsChanged, which
' swaps imperial or metric column names, reloads drop-downs and reruns ConfigureApplicationMode.
' The IgnoreValveFilter counter is shared state: any nonzero value makes FilterValves return at
' once, so code that sets several combos raises it first and lowers it before one final filter.
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Data
Imports Aldenor.Windows.Forms

Partial Public Class uctWaterAssemblyPartSelectionV2
    Inherits DalvirixPartSelector

#Region "##### Class Variables #####"

    ''' <summary>
    ''' Set True when a pressure-independent style is checked and cleared only when
    ''' mvarPresureIndependentSelectedCount falls back to zero; in the AM region it stops
    ''' chk_Checked from clearing the application combo.
    ''' </summary>
    Private mvarPiccvTypeSelected As Boolean
    ''' <summary>
    ''' Number of currently checked boxes among PIV, EPIV, EV and PIQCV: raised on each check and
    ''' lowered on each uncheck.
    ''' </summary>
    Private mvarPresureIndependentSelectedCount As Integer

    ''' <summary>
    ''' Designer names of the body-style checkboxes, compared with CheckBox.Name in chk_Checked, so
    ''' renaming a checkbox makes its rules stop applying.
    ''' </summary>
    Protected Const BUTTERFLY As String = "optBodyStyle10"
    Protected Const PIV As String = "optBodyStyle1"
    Protected Const EPIV As String = "optBodyStyle11"
    Protected Const CCV As String = "optBodyStyle2"
    Protected Const ZONE As String = "optBodyStyle8"
    Protected Const EV As String = "optBodyStyle15"
    Protected Const PIQCV As String = "optBodyStyle16"

    ''' <summary>
    ''' Reentrancy guard for cbxValves_SelectedIndexChanged, which reloads cbxApplication and so can
    ''' raise the event again while it is running.
    ''' </summary>
    Private boolIgnoreIndexChanged As Boolean

#End Region

    Public Sub ConfigureApplicationMode(boolControlChanged As Boolean, boolPressureIndependentChanged As Boolean)

        ' Mode is read once, so every branch below sees the same value.
        Dim originalAppMode As ValveApplicationMode = ApplicationMode

        Select Case originalAppMode
            Case ValveApplicationMode.Water
                lblDifferentialPressure.Text = DalvirixTextTranslations.GetText("lblDifferentialPressure", "")
            Case ValveApplicationMode.PressureIndependent
                lblDifferentialPressure.Text = DalvirixTextTranslations.GetText("lblInletPressure", "")
        End Select

        ' When pressure independence has flipped since the last call, the entered values are
        ' cleared, because the pressure field is relabelled between differential and inlet
        ' pressure above.
        If Not (WasPressureIndependent = IsPressureIndependent) Then
            txtFlow.Text = String.Empty
            txtDiffPressure.Text = String.Empty
            txtDiffPressure.Text = String.Empty
            txtCv.Text = String.Empty
            txtDiffPressure.BackColor = SystemColors.ControlLightLight
        End If
        ' Recording the state here means the clearing happens once per change, not on every call.
        WasPressureIndependent = IsPressureIndependent

        ' Reset to editable on each call; only the MixingValve branch below makes it read-only
        ' again.
        txtDiffPressure.ReadOnly = False
        Dim boolFlowEnabled As Boolean = True
        lblFlowUnits.Text = DalvirixGlobals.Current.FlowUnitsText(originalAppMode)
        lblFlowUnitsS2.Text = lblFlowUnits.Text

        Select Case DalvirixGlobals.Current.Region
            Case DalvirixRegion.AM
                Select Case originalAppMode
                    Case ValveApplicationMode.PressureIndependent
                        cbxApplication.SelectedIndex = 1
                        ' In pressure-independent mode, flow and pressure are enabled only when a
                        ' control option after the first is chosen; a SelectedIndex of 0 or -1
                        ' disables both.
                        boolFlowEnabled = (cbxControl.SelectedIndex > 0)

                    Case ValveApplicationMode.Water
                        ' Only an empty selection is filled, so an application the user already
                        ' chose is kept.
                        If cbxApplication.SelectedIndex = -1 AndAlso cbxApplication.Items.Count > 0 Then
                            cbxApplication.SelectedIndex = 1
                        End If

                    Case ValveApplicationMode.MixingValve
                        txtDiffPressure.ReadOnly = True
                        txtDiffPressure.Text = "Only 5 - 50"
                End Select
        End Select
        ' The pressure calculator button appears only in the AM region and never for steam.
        btnCalcDifferentialPressure.Visible = (originalAppMode <> ValveApplicationMode.Steam AndAlso
                                               DalvirixGlobals.Current.Region = DalvirixRegion.AM)
        btnCalcFlow2.Enabled = (originalAppMode <> ValveApplicationMode.Unknown)
        btnCalcFlow2.Visible = (originalAppMode = ValveApplicationMode.Water Or
                                originalAppMode = ValveApplicationMode.PressureIndependent)

        'Enable controls that relate to water applications
        txtFlow.Enabled = boolFlowEnabled
        txtDiffPressure.Enabled = txtFlow.Enabled

        cbxControl.Visible = DalvirixGlobals.Current.Region = DalvirixRegion.AM
        lblControl.Visible = cbxControl.Visible

        lblMaxTemp.Visible = (originalAppMode <> ValveApplicationMode.Steam)
        cbxMaxTemp.Visible = lblMaxTemp.Visible

        txtCv.Visible = Not IsPressureIndependent
        lblCvUnits.Visible = txtCv.Visible

        ' Case-insensitive match against SteamText; this needs cbxMedium to have a selected item.
        If cbxMedium.SelectedItem.ToString.ToLower = SteamText.ToLower Then
            lblSteamDisclaimer.Visible = True
        Else
            lblSteamDisclaimer.Visible = False
        End If

        ' The listed inputs are shown only when EvOnly() returns False.
        ValveSizer.SetControlsVisible(New Control() {lblControl, cbxControl,
                                      lblApplication, cbxApplication,
                                      lblDifferentialPressure, txtDiffPressure,
                                      lblDiffPressureUnits, btnCalcDifferentialPressure,
                                      lblPipeSize, cbxPipeSize},
                                      Not EvOnly())
    End Sub

    ''' <summary>
    ''' The property names must be set before LoadDropDownFromEnumeration here and before
    ''' FilterValveDropDowns, which read them to pick imperial or metric columns.
    ''' </summary>
    Public Overrides Sub UnitsChanged()
        ClearFormFilters()
        lblCvUnits.Text = DalvirixGlobals.Current.CvKvsUnitsText
        lblCvUnitsS2.Text = lblCvUnits.Text
        lblDiffPressureUnits.Text = DalvirixGlobals.Current.PressureUnitsText
        lblDiffPressureUnitsS2.Text = lblDiffPressureUnits.Text
        ' Always uses the Water mode text; ConfigureApplicationMode below rewrites it for the
        ' current mode.
        lblFlowUnits.Text = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)
        lblFlowUnitsS2.Text = lblFlowUnits.Text

        If DalvirixGlobals.Current.AmUnitType = DalvirixAmUnitType.Imperial Then
            ValveBodySizeProperty = "ValveBodySize"
            ValveMaxTempProperty = "ValveMaxTemp"
            ActuatorValveCloseOffProperty = "ActuatorValveCloseOff"
        Else
            ValveBodySizeProperty = "ValveBodySizeMetric"
            ValveMaxTempProperty = "ValveMaxTempMetric"
            ActuatorValveCloseOffProperty = "ActuatorValveCloseOffMetric"
        End If

        ' For metric units this binds the grid column to "ValveMaxTempMetricText".
        dgcMaxTemp.DataPropertyName = ValveMaxTempProperty + "Text"

        LoadDropDownFromEnumeration(cbxPipeSize, ValveBodySizeProperty, True, False)

        ConfigureApplicationMode(False, False)
        LoadValveGroups()
    End Sub

    ''' <summary>
    ''' Handles the body-style checkboxes, whose Tag must hold a ValvePreselectionItem. Text
    ''' handlers are removed first and restored last, so programmatic changes made here do not fire
    ''' them.
    ''' </summary>
    Private Sub chk_Checked(sender As Object, e As EventArgs)

        RemoveTxtHandlers()

        Dim chk As CheckBox = DirectCast(sender, CheckBox)

        Dim vpi As ValvePreselectionItem = DirectCast(chk.Tag, ValvePreselectionItem)

        ' This outer increment suppresses filtering through every combo change below; it is
        ' lowered just before the single FilterValves call at the end.
        IgnoreValveFilter += 1

        If chk.Name = BUTTERFLY Then
            mvarButterflyValveTypeSelected = chk.Checked
        End If

        If vpi.Style = ValveBodyStyle.CCV AndAlso vpi.Pattern = ValvePattern.SixWay Then
            mvar6WayCcvTypeSelected = chk.Checked
        End If

        ' Checking any pressure-independent style forces Water medium and application value 2.
        If chk.Checked AndAlso (chk.Name = PIV Or chk.Name = EPIV Or chk.Name = EV Or chk.Name = PIQCV) Then
            IgnoreValveFilter += 1
            cbxMedium.SelectedItem = WaterText
            cbxApplication.SelectedValue = 2
            mvarPiccvTypeSelected = True
            mvarPresureIndependentSelectedCount += 1
            IgnoreValveFilter -= 1
        ElseIf chk.Name = PIV OrElse chk.Name = EPIV Or chk.Name = EV Or chk.Name = PIQCV Then
            mvarPresureIndependentSelectedCount -= 1
            If mvarPresureIndependentSelectedCount = 0 Then
                mvarPiccvTypeSelected = False
                cbxApplication.SelectedIndex = -1
            End If
        End If

        ' Running total of checked body styles, used by the steam rule below.
        mvarCountOfSelectedValveTypes += If(chk.Checked, 1, -1)

        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            ' Checking a style while no pressure-independent style is selected clears the
            ' application choice.
            If chk.Checked AndAlso Not mvarPiccvTypeSelected Then
                IgnoreValveFilter += 1
                cbxApplication.SelectedIndex = -1
                IgnoreValveFilter -= 1
            End If

            ' Steam is offered when nothing is checked, or when any checked box is not PIV, CCV,
            ' ZONE or EV. Only CCV checked gives Water alone; CCV plus BUTTERFLY gives both.
            Dim boolCanSelectSteam As Boolean = False
            If mvarCountOfSelectedValveTypes = 0 Then
                boolCanSelectSteam = True
            End If

            For Each c As CheckBox In GetBodyStyleCheckBoxes()

                If c.Checked AndAlso
                        c.Name <> PIV AndAlso
                        c.Name <> CCV AndAlso
                        c.Name <> ZONE AndAlso
                        c.Name <> EV Then

                    boolCanSelectSteam = True
                    Exit For
                End If
            Next

            If boolCanSelectSteam Then
                ' The previous index is restored after the rebuild, while the Water-only branch
                ' forces index 0.
                Dim intIndex As Integer = cbxMedium.SelectedIndex
                cbxMedium.Items.Clear()
                cbxMedium.Items.Add(WaterText)
                cbxMedium.Items.Add(SteamText)
                cbxMedium.SelectedIndex = intIndex
            Else
                cbxMedium.Items.Clear()
                cbxMedium.Items.Add(WaterText)
                cbxMedium.SelectedIndex = 0
            End If

        End If

        ' Runs while filtering is still suppressed, before the counter is lowered.
        EnableSequence2Controls()

        IgnoreValveFilter -= 1

        FilterValves()
        AddTxtHandlers()
    End Sub

    ''' <summary>
    ''' Shows the second-sequence controls only when bool6WayCcvValveTypeOnly is set and moves the
    ''' first-sequence inputs 120 pixels to make room. Comparing lblMedium with lblMediumS2 makes
    ''' repeat calls harmless. Example: with lblMedium at X 10 and lblMediumS2 at 130, showing moves
    ''' lblMedium to 130; a second call sees equal X and does nothing; hiding moves it back to 10.
    ''' </summary>
    Private Sub EnableSequence2Controls()
        Dim lstSequence2Controls As Control()
        Dim lstSequence1Controls As Control()

        Dim listControls As New List(Of Control)
        listControls.Add(lblMedium)
        listControls.Add(cbxMedium)
        listControls.Add(lblFlow)
        listControls.Add(txtFlow)
        listControls.Add(lblFlowUnits)
        listControls.Add(btnCalcFlow2)
        listControls.Add(lblDifferentialPressure)
        listControls.Add(lblDiffPressureUnits)
        listControls.Add(txtDiffPressure)
        listControls.Add(btnCalcDifferentialPressure)
        listControls.Add(txtCv)
        listControls.Add(lblCvUnits)
        lstSequence1Controls = listControls.ToArray

        'start sequence 2
        Dim listControls2 As New List(Of Control)
        listControls2.Add(lblSequence1)
        listControls2.Add(lblSequence2)
        listControls2.Add(lblMediumS2)
        listControls2.Add(cbxMediumS2)
        listControls2.Add(lblFlowS2)
        listControls2.Add(txtFlowS2)
        listControls2.Add(lblFlowUnitsS2)
        listControls2.Add(btnCalcFlowS2)
        listControls2.Add(lblDifferentialPressureS2)
        listControls2.Add(lblDiffPressureUnitsS2)
        listControls2.Add(txtDiffPressureS2)
        listControls2.Add(btnCalcDifferentialPressureS2)
        listControls2.Add(txtCvS2)
        listControls2.Add(lblCvUnitsS2)
        lstSequence2Controls = listControls2.ToArray

        For Each c As Control In lstSequence2Controls
            c.Visible = bool6WayCcvValveTypeOnly
        Next

        If bool6WayCcvValveTypeOnly AndAlso lblMedium.Location.X <> lblMediumS2.Location.X Then
            For Each c As Control In lstSequence1Controls
                c.Location = New Point(c.Location.X + 120, c.Location.Y)
            Next
        ElseIf Not bool6WayCcvValveTypeOnly AndAlso lblMedium.Location.X = lblMediumS2.Location.X Then
            For Each c As Control In lstSequence1Controls
                c.Location = New Point(c.Location.X - 120, c.Location.Y)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The reload below starts from the "ValvePressureIndependent" lookup table each time and drops
    ''' its value-2 entry while steam is the medium.
    ''' </summary>
    Private Sub cbxValves_SelectedIndexChanged(sender As Object, e As EventArgs)

        If boolIgnoreIndexChanged Then Exit Sub
        boolIgnoreIndexChanged = True

        Dim cbx As ComboBox = DirectCast(sender, ComboBox)

        ' Filtering runs first, then the application list is rebuilt for the current medium.
        FilterValves()

        If cbxMedium.SelectedItem.ToString = SteamText Then
            Dim lkt As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValvePressureIndependent", DalvirixGlobals.Current.Region)
            lkt.Remove(lkt.FindByValue(2))
            LoadDropDownFromLookUpTable(cbxApplication, lkt)
        Else
            Dim lkt As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValvePressureIndependent", DalvirixGlobals.Current.Region)
            LoadDropDownFromLookUpTable(cbxApplication, lkt)
        End If

        ' After the user's own choice, the combo is no longer treated as auto-selected.
        If AutoSelectedComboBoxes.Contains(cbx.Name) Then
            AutoSelectedComboBoxes.Remove(cbx.Name)
        End If

        boolIgnoreIndexChanged = False

    End Sub

    Private Sub nudWithin_ValueChanged(sender As Object, e As EventArgs)
        FilterValves()
    End Sub

    ''' <summary>
    ''' The group loop does not stop at a match, so the last dgvValvesGroup row whose ValveGroupKey
    ''' matches supplies the row index used in dgvValves.
    ''' </summary>
    Public Sub SelectValve(valveRow As DataRow)

        Dim intRowIndexToSelect As Integer
        Dim strValveGroupKey As String = SwDataRow.GetStringValue(valveRow, "ValveGroupKey", "", "")
        intRowIndexToSelect = -1

        For Each row As DataGridViewRow In dgvValvesGroup.Rows
            Dim drv As DataRowView = DirectCast(row.DataBoundItem, DataRowView)
            If SwDataRow.GetStringValue(drv.Row, "ValveGroupKey", "", "") <> strValveGroupKey Then Continue For
            intRowIndexToSelect = row.Index
        Next

        ' With no matching group row, nothing is selected.
        If intRowIndexToSelect < 0 Then Exit Sub

        Dim c As String = SwDataRow.GetStringValue(valveRow, "MfgPartNumber", "", "")
        ' The first cell whose text contains the part number is selected. In a comma list only the
        ' exact token is bracketed: "A1,B2,C3" with B2 becomes "A1,[B2],C3".
        For Each cll As DataGridViewCell In dgvValves.Rows(intRowIndexToSelect).Cells
            If cll.Value Is Nothing Then Continue For

            Dim val As String = cll.Value.ToString

            If Not val.Contains(c) Then Continue For

            If val.Contains(",") Then
                Dim strNewValue As String = String.Empty
                For Each pn As String In val.Split(","c)
                    If strNewValue <> String.Empty Then strNewValue += ","
                    If pn = c Then
                        strNewValue += "[" & pn & "]"
                    Else
                        strNewValue += pn
                    End If
                Next
                cll.Value = strNewValue
            End If

            cll.Selected = True
            Exit Sub
        Next
    End Sub

    ''' <summary>
    ''' Compares the first cell's text; each matching row is selected and scrolled into view.
    ''' </summary>
    Public Sub SelectActuator(strActuatorMfgPartNumber As String)

        For Each row As DataGridViewRow In dgvActuators.Rows
            If row.Cells(0).Value.ToString <> strActuatorMfgPartNumber Then Continue For
            row.Selected = True
            dgvActuators.FirstDisplayedScrollingRowIndex = row.Index
        Next

    End Sub
    Public Overloads Sub FilterValves()

        ' Returns at once while any caller holds IgnoreValveFilter or before valve data is loaded.
        If IgnoreValveFilter <> 0 OrElse Valves Is Nothing OrElse Valves.ValveDataView Is Nothing Then Exit Sub

        ' Raised so that drop-down changes made by FilterValveDropDowns cannot start another
        ' filter pass.
        IgnoreValveFilter += 1
        ' Captured before filtering so the warning below shows only when the results go from some
        ' rows to none.
        Dim LastFilterCountEmpty As Boolean = Valves.ValveDataView.Count = 0
        Valves.SetApplicationFilter(GetValveApplicationFilter())
        Valves.SetValveFilter(GetValveFilter(""))
        FilterValveDropDowns()
        IgnoreValveFilter -= 1

        If Valves.ValveDataView.Count = 0 And Not LastFilterCountEmpty Then

            ' Pressure-independent mode with Flow above 713 gets the errPIFlow message; every
            ' other empty result gets the general one.
            If IsPressureIndependent AndAlso Flow > 713 Then
                SwMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errPIFlow", ""))
            Else
                SwMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errNoValvesForSelection", ""))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Narrows each drop-down to values found in the valve table. The AM region passes
    ''' "ValvePatternFlags" for the pattern combo and AP passes an empty string. Other regions get
    ''' only trim, connection, size and temperature. Size and temperature use the unit-dependent
    ''' names set in UnitsChanged, with the base names as the last argument.
    ''' </summary>
    Private Sub FilterValveDropDowns()

        Dim dt As DataTable = Valves.ValveDataView.Table

        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            'Filter repeat items controls
            DalvirixComboBox.FilterDropDownTableOnDataTable("ValvePattern", cbxPattern, dt,
                                                          AddressOf GetValveFilter, Nothing, Me, "ValvePatternFlags")


            DalvirixComboBox.FilterDropDownTableOnDataTable("ValveBodyRating", cbxBodyRating, dt,
                                                          AddressOf GetValveFilter, Nothing, Me, "")


        ElseIf DalvirixGlobals.Current.Region = DalvirixRegion.AP Then

            DalvirixComboBox.FilterDropDownTableOnDataTable("ValveBodyRating", cbxBodyRating, dt,
                                                          AddressOf GetValveFilter, Nothing, Me, "")
            DalvirixComboBox.FilterDropDownTableOnDataTable("ValvePattern", cbxPattern, dt,
                                                          AddressOf GetValveFilter, Nothing, Me, "")
        End If

        DalvirixComboBox.FilterDropDownTableOnDataTable("ValveBodyTrim", cbxValveBodyTrim, dt,
                                                      AddressOf GetValveFilter, Nothing, Me, "")

        DalvirixComboBox.FilterDropDownTableOnDataTable("ValveConnection", cbxConnection, dt,
                                                       AddressOf GetValveFilter, Nothing, Me, "")

        DalvirixComboBox.FilterDropDownTableOnDataTable(ValveBodySizeProperty, cbxBodySize, dt,
                                                      AddressOf GetValveFilter, Nothing, Me, "ValveBodySize")

        DalvirixComboBox.FilterDropDownTableOnDataTable(ValveMaxTempProperty, cbxMaxTemp, dt,
                                                      AddressOf GetValveFilter, Nothing, Me, "ValveMaxTemp")

    End Sub

End Class
