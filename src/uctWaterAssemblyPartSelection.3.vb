' Builds DataView row-filter expressions that narrow the valve and actuator catalogues from the
' current form inputs, and reacts to edits of the flow, pressure and Cv fields.
' GetValveApplicationFilter turns medium, body-style check boxes, control signal, application and
' Cv or flow sizing into one AND-joined string, and GetValveFilter adds the per-column combo boxes
' on top. GetActuatorFilter does the same for actuators, and FilterActuators applies it and then
' rebuilds the actuator drop-downs. Every clause passes through AppendFilter and GetComboFilter,
' so an empty clause or a combo with no selection or value "-1" adds nothing. The LostFocus
' handlers recompute Cv through CalculateKvCv and then refilter valves, and refilter actuators too
' when the differential pressure changes.
#Region " Imports "

Imports Dalvirix.Dalvirix
Imports Aldenor.Dalvirix.DalvirixCalculations
Imports Aldenor.Dalvirix.DalvirixCalculations.Globalization
Imports Aldenor.Windows.Forms
Imports Aldenor.Dalvirix.Globalization

#End Region

#Region " Aldenor.Dalvirix Namespace "

#End Region

Partial Public Class uctWaterAssemblyPartSelection
    Inherits DalvirixPartSelector

#Region " Private Functions "

    Private Function GetValveApplicationFilter() As String
        Dim strFilter As String = String.Empty

        ' With no medium chosen, or a medium other than water or steam, no medium clause is
        ' started and the filter may begin with the body-style clause.
        If cbxMedium.SelectedItem IsNot Nothing Then
            Select Case cbxMedium.SelectedItem.ToString.ToLower
                Case WaterText.ToLower : strFilter = "ValveMediumLiquid <> 0"
                Case SteamText.ToLower : strFilter = "ValveMediumSteam <> 0"
            End Select
        End If

        Dim strBodyStyle As String = GetCheckedBodyFilter()
        ' The body-style clause is appended with the decimal-separator swap turned off, because
        ' the AP form "ValveBodyStyle IN (3,7)" uses commas as list separators, and a culture
        ' whose decimal separator is a comma would turn it into "IN (3.7)".
        strFilter = AppendFilter(strFilter, strBodyStyle, True)

        ' The first two control entries add no signal restriction. Otherwise a valve passes if its
        ' pipe-delimited ActuatorSignals list holds the chosen value or 3, so '%|5|%' matches
        ' "|3|5|" but not "|15|".
        If cbxControl.SelectedIndex > 1 Then
            Dim strControlFilter As String = _
                "(ActuatorSignals LIKE '%|" & cbxControl.SelectedValue.ToString & "|%' OR ActuatorSignals LIKE '%|3|%')"
            strFilter = AppendFilter(strFilter, strControlFilter)
        End If

        ' With no application chosen, rows with ValvePressureIndependent = 2 are left out; a
        ' chosen application must match exactly.
        If cbxApplication.SelectedIndex = -1 Then
            strFilter = AppendFilter(strFilter, "ValvePressureIndependent <> 2")
        Else
            strFilter = GetComboFilter(strFilter, cbxApplication, "ValvePressureIndependent", "=")
        End If

        If Me.IsPressureIndependent = False Then
            strFilter = AppendFilter(strFilter, "ValveCvRating > 0")
        End If

        ' Flow is read into a local once and shadows the property for the rest of the method.
        Dim Flow As Double = Me.Flow

        If IsPressureIndependent = False Then
            Dim dblCv As Double = CvKvs

            Dim strCvFilterFieldName As String = "ValveCvRating"

            If UseCv60 Then
                strCvFilterFieldName = "ValveCvRating60"
            End If

            Dim strCvFilter As String = String.Empty
            If dblCv > 0 Then
                Dim strDiffPressureLimitMode As String
                ' A disabled limits combo is treated as the "About" mode.
                If cbxLimitsDiffPressure.Enabled Then
                    strDiffPressureLimitMode = cbxLimitsDiffPressure.SelectedItem.ToString
                Else
                    strDiffPressureLimitMode = DalvirixTextTranslations.GetText("lblAbout")
                End If

                ' The three modes bound the rating column by the calculated Cv. Min gives only an
                ' upper bound, Max only a lower bound, and About gives a band around the target.
                Select Case strDiffPressureLimitMode
                    Case DalvirixTextTranslations.GetText("lblMin")
                        strFilter = AppendFilter(strFilter, strCvFilterFieldName & " <= " & dblCv)
                        ' Only for water in the AM region, Min also sets a lower bound of Flow
                        ' divided by sqrt(20); for Flow = 100 that is rating >= 22.36.
                        If ApplicationMode = ValveApplicationMode.Water AndAlso DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
                            'American SelectPro also checks for Cv backwards from the limit.
                            'This limit will prevent the valves smaller than this value from coming
                            'into our solution. The flow is divided by the square root of 20.
                            Dim dblMinFlow As Double = Me.Flow / Math.Sqrt(20)
                            strCvFilter = strCvFilterFieldName & " >= " & dblMinFlow
                        End If
                    Case DalvirixTextTranslations.GetText("lblMax") : strCvFilter = strCvFilterFieldName & " >= " & dblCv
                    Case DalvirixTextTranslations.GetText("lblAbout")
                        ' About band: for Cv = 10 the lower limit is Floor(10 / 1.7 * 10) / 10 =
                        ' Floor(58.82) / 10 = 5.8.
                        Dim dblSmallCvLimit As Double = Math.Floor(dblCv / 1.7 * 10) / 10
                        strCvFilter = strCvFilterFieldName & " >= " & dblSmallCvLimit
                        ' The upper limit is skipped only when all of these hold: water medium, AM
                        ' region, a real pipe size selected and control value "1". In every other
                        ' case the band is closed.
                        If Not (SelectedMedium = ValveMedium.Water AndAlso DalvirixGlobals.Current.Region = DalvirixRegion.AM) OrElse _
                                Not (cbxPipeSize.SelectedIndex > 0 AndAlso cbxPipeSize.SelectedValue.ToString <> "-1" AndAlso cbxControl.SelectedIndex >= 0 AndAlso cbxControl.SelectedValue.ToString = "1") Then

                            ' For Cv = 10 the upper limit is Ceiling(10 * 1.7 * 10) / 10 = 17.0,
                            ' so the band is 5.8 to 17.0.
                            Dim dblLargeCvLimit As Double = Math.Ceiling(dblCv * 1.7 * 10) / 10
                            strCvFilter += " AND " & strCvFilterFieldName & " <= " & dblLargeCvLimit
                        End If
                End Select
            End If

            ' In AM water mode with a positive flow, body style 10 is also limited by a pipe size
            ' derived from the flow. Other body styles pass unchanged.
            If DalvirixGlobals.Current.Region = DalvirixRegion.AM AndAlso ApplicationMode = ValveApplicationMode.Water AndAlso Flow > 0 Then

                ' This applies unless the control is on/off and a pipe size is already chosen.
                If SelectedControl <> ActuatorControl.OnOff OrElse cbxPipeSize.SelectedIndex <= -1 Then
                    ' For Flow = 100 this gives Sqrt(0.4085 * 100 / 4) = Sqrt(10.2125), about
                    ' 3.196, before rounding down to a pipe size.
                    Dim dblInletVelocity As Double = Math.Sqrt(0.4085 * Flow / 4)
                    Dim intMaxPipeSize As Integer = DalvirixCalculations.RoundCalculatedPipeSizeDown(dblInletVelocity)

                    ' The Cv band and the body-size clause may each be empty, so the joining AND
                    ' is added only when a Cv clause already exists.
                    If strCvFilter <> String.Empty Then strCvFilter += " AND "
                    strCvFilter += "(ValveBodyStyle <> 10 OR (ValveBodyStyle = 10 AND ValveBodySize <= " & intMaxPipeSize & "))"
                End If
            End If

            If strCvFilter <> String.Empty Then
                strFilter = AppendFilter(strFilter, strCvFilter)
            End If
        End If

        ' Pressure-independent valves are chosen by rated flow rather than Cv. The lower limit is
        ' Flow / 3, becomes 101 above 115 and becomes Flow itself above 713.
        If Flow > 0 AndAlso Me.IsPressureIndependent Then
            Dim dblFlowLimit As Double = Flow / 3
            If Flow > 713 Then
                dblFlowLimit = Flow
            ElseIf Flow > 115 Then
                dblFlowLimit = 101
            End If

            ' The upper limit is normally 3 * Flow and is set to 100 below 76. Examples: Flow 50
            ' gives 16.67..100, Flow 200 gives 101..600, Flow 800 gives 800..2400.
            Dim dblMaxFlow As Double = 3 * Flow

            If Flow < 76 Then
                'CSN Spec MinFlow @ 25fps is 76 gpm. This is abritrary we don;t need to see the =256 gpm equal percentage valve
                dblMaxFlow = 100
            End If

            strFilter = AppendFilter(strFilter, "ValveFlow >= " & dblFlowLimit & " AND ValveFlow <= " & dblMaxFlow)
        End If

        ' For steam, both the actuator and the valve inlet-pressure ratings must reach the
        ' differential pressure. A rating of 0 counts as no limit.
        If _
            SelectedMedium = ValveMedium.Steam And _
            Me.DifferentialPressure > 0 Then
            strFilter = AppendFilter(strFilter, "(ActuatorValveMaxInletPressure = 0 OR ActuatorValveMaxInletPressure >= " & Me.DifferentialPressure & ")")
            strFilter = AppendFilter(strFilter, "(ValveMaxInletPressure = 0 OR ValveMaxInletPressure >= " & Me.DifferentialPressure & ")")
        End If

        If SelectedMedium = ValveMedium.Water AndAlso DifferentialPressure > 0 Then
            Dim dblDifferentialPressure As Double = DifferentialPressure

            Dim PressImbalance As Double = 1 'Pressure Imbalance Safety Factor is equal 1 for all condensate pumps

            ' For water, the valve's liquid differential-pressure rating must cover the factor
            ' times (Flow / ValveCvRating)^2, computed per row. For example Flow 20 with a rating
            ' of 10 needs at least 4. A rating of 0 counts as no limit.
            strFilter = Me.AppendFilter(strFilter, "(ValveMaxDiffPressureLiquid >= " & PressImbalance & "*(" & Flow & "/ValveCvRating * " & Flow & "/ValveCvRating) OR ValveMaxDiffPressureLiquid = 0)")
        End If

        ' The selected pipe size caps the body size here, FilterOnPipeSize then adds a lower
        ' bound, and leakage must match exactly.
        strFilter = GetComboFilter(strFilter, cbxPipeSize, "ValveBodySize", "<=")
        strFilter = FilterOnPipeSize(strFilter)
        strFilter = GetComboFilter(strFilter, cbxLeakageRate, "ValveLeakage", "=")
        Return strFilter
    End Function

    ''' <summary>
    ''' The ignored field leaves that column's own clause out, so a filter can be built from all
    ''' other constraints. Matching is by the exact column-name string used below.
    ''' </summary>
    Private Function GetValveFilter(Optional ByVal strIgnoredFilterField As String = "") As String
        Dim strFilter As String = GetValveApplicationFilter()

        ' Each entry pairs a column name with its combo box and adds an equality clause when that
        ' combo has a real selection.
        For Each kvp As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            If kvp.Key <> strIgnoredFilterField Then strFilter = GetComboFilter(strFilter, kvp.Value, kvp.Key)
        Next

        If strIgnoredFilterField <> "ValveBodySize" Then strFilter = GetComboFilter(strFilter, cbxBodySize, "ValveBodySize")
        If strIgnoredFilterField <> "ValveMaxTemp" Then strFilter = GetComboFilter(strFilter, cbxMaxTemp, "ValveMaxTemp", ">=")

        ' AM and AP use pipe-delimited pattern flags and a plain body-rating column. Other regions
        ' reverse this: body rating is matched in the pipe-delimited ValveBodyRatingEu list and
        ' pattern by equality.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM OrElse
           DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
            If strIgnoredFilterField <> "ValvePatternFlags" AndAlso
               cbxPattern.SelectedIndex <> -1 AndAlso cbxPattern.SelectedValue.ToString <> "-1" Then
                Dim strPattern As String = cbxPattern.SelectedValue.ToString
                strFilter = Me.AppendFilter(strFilter, "ValvePatternFlags LIKE '%|" & strPattern & "|%'")
            End If

            If strIgnoredFilterField <> "ValveBodyRating" Then
                strFilter = GetComboFilter(strFilter, cbxBodyRating, "ValveBodyRating")
            End If
        Else
            If strIgnoredFilterField <> "ValveBodyRatingEu" AndAlso
               cbxBodyRating.SelectedIndex <> -1 AndAlso cbxBodyRating.SelectedValue.ToString <> "-1" Then
                Dim strBodyRating As String = cbxBodyRating.SelectedValue.ToString
                strFilter = AppendFilter(strFilter, "ValveBodyRatingEu LIKE '%|" & strBodyRating & "|%'")
            End If

            If strIgnoredFilterField <> "ValvePattern" Then
                strFilter = GetComboFilter(strFilter, cbxPattern, "ValvePattern")
            End If
        End If
        Return strFilter
    End Function

    ''' <summary>
    ''' Returns True only when exactly one body-style box is checked and that box's name equals EV.
    ''' No box checked, or EV checked with another box, gives False.
    ''' </summary>
    Public Function EvOnly() As Boolean
        Dim bolEVOnly As Boolean
        Dim intCount As Integer = 0

        For Each chkBox As CheckBox In GetBodyStyleCheckBoxes()
            If chkBox.Checked Then
                intCount += 1
                If chkBox.Name = EV Then
                    bolEVOnly = True
                End If
            End If
        Next

        Return intCount = 1 AndAlso bolEVOnly
    End Function

    ''' <summary>
    ''' The AM region builds clauses from each box's Tag, and every other region uses the numeric
    ''' suffix of the box name.
    ''' </summary>
    Private Function GetCheckedBodyFilter() As String
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            Return GetCheckedBodyFilterAM()
        Else
            Return GetCheckedBodyFilterAP()
        End If
    End Function

    Private Function GetCheckedBodyFilterAP() As String
        Dim strStyles As String = String.Empty
        For Each chkBody As CheckBox In GetBodyStyleCheckBoxes()
            If chkBody.Checked Then
                ' Box names must start with "optBodyStyle" followed by the style code, so
                ' optBodyStyle3 plus optBodyStyle7 yields "ValveBodyStyle IN (3,7) ". Substring(1)
                ' drops the leading comma.
                Dim strBodyStyle As String = chkBody.Name.Substring("optBodyStyle".Length)
                strStyles &= "," & strBodyStyle
            End If
        Next

        If strStyles = String.Empty Then
            Return String.Empty
        Else
            Return "ValveBodyStyle IN (" & strStyles.Substring(1) & ") "
        End If
    End Function

    Private Function GetCheckedBodyFilterAM() As String
        Dim strStyles As String = String.Empty
        Dim strStyle As String = String.Empty
        For Each chkBody As CheckBox In GetBodyStyleCheckBoxes()
            If chkBody.Checked Then

                ' Each checked box's Tag must hold a ValvePreselectionItem, or DirectCast throws.
                Dim objPreselectionItem As ValvePreselectionItem = DirectCast(chkBody.Tag, ValvePreselectionItem)

                ' An alternate style widens the box to either style code.
                If objPreselectionItem.AltStyle <> ValveBodyStyle.Unknown Then
                    strStyle = "(ValveBodyStyle = " & CInt(objPreselectionItem.Style).ToString & " OR ValveBodyStyle = " & CInt(objPreselectionItem.AltStyle).ToString & ")"
                Else
                    strStyle = "ValveBodyStyle = " & CInt(objPreselectionItem.Style).ToString
                End If

                ' CCV boxes are split by their first pattern, so a six-way box accepts only
                ' six-way rows and any other CCV box excludes them.
                If objPreselectionItem.Style = ValveBodyStyle.CCV Then
                    If objPreselectionItem.Patterns(0) = ValvePattern.SixWay Then
                        strStyle = "(" & strStyle & " AND ValvePattern = " & CInt(ValvePattern.SixWay).ToString & ")"
                    Else
                        strStyle = "(" & strStyle & " AND ValvePattern <> " & CInt(ValvePattern.SixWay).ToString & ")"
                    End If
                End If

                ' Checked boxes are ORed and the whole group is wrapped in parentheses, so it
                ' joins the rest of the filter as one AND term.
                If strStyles <> String.Empty Then strStyles &= " OR "
                strStyles &= strStyle
            End If
        Next
        If strStyles = String.Empty Then
            Return String.Empty
        Else
            Return "(" & strStyles & ") "
        End If
    End Function


    ''' <summary>
    ''' Collects only check boxes that sit directly inside a TableLayoutPanel that is itself a
    ''' direct child of grpValveTypes. Boxes placed anywhere else are not seen.
    ''' </summary>
    Private Function GetBodyStyleCheckBoxes() As List(Of CheckBox)
        Dim listCheckBoxes As New List(Of CheckBox)
        For Each cntrl As Control In grpValveTypes.Controls
            If TypeOf cntrl Is TableLayoutPanel Then
                For Each cntrlInner As Control In cntrl.Controls
                    If TypeOf cntrlInner Is CheckBox Then
                        Dim chkBox As CheckBox = DirectCast(cntrlInner, CheckBox)
                        listCheckBoxes.Add(chkBox)
                    End If
                Next
            End If
        Next

        Return listCheckBoxes
    End Function

    Private Function FilterOnPipeSize(ByVal strFilter As String) As String
        ' No selection or "-1" leaves the filter unchanged, and so does a -1 result from
        ' FindMinimumPipeSize.
        If cbxPipeSize.SelectedIndex < 0 OrElse cbxPipeSize.SelectedValue.ToString = "-1" Then Return strFilter
        Dim intMaxPipeSize As Integer = CInt(cbxPipeSize.SelectedValue)
        Dim intMinPipeSizeZone1 As Integer = FindMinimumPipeSize(intMaxPipeSize, DalvirixGlobals.Current.Region)
        If intMinPipeSizeZone1 = -1 Then Return strFilter

        Return AppendFilter(strFilter, "ValveBodySize >= " & intMinPipeSizeZone1)
    End Function

    ''' <summary>
    ''' Skips empty clauses, joins non-empty ones with " AND ", and replaces the culture decimal
    ''' separator with "." so that doubles concatenated in the current culture parse in the
    ''' RowFilter syntax. Because strFilter is ByRef, a caller's variable also gains the trailing "
    ''' AND ". Every caller here assigns the return value back.
    ''' </summary>
    Private Function AppendFilter(ByRef strFilter As String, ByVal strClause As String, Optional ByVal boolIgnoreDecimalSeperator As Boolean = False) As String
        If strClause = String.Empty Then Return strFilter
        If strFilter <> String.Empty Then strFilter &= " AND "
        If boolIgnoreDecimalSeperator Then
            Return strFilter & strClause & " "
        Else
            Return strFilter & strClause.Replace(SwCulture.DecimalSeperator, ".") & " "
        End If
    End Function

    ''' <summary>
    ''' Adds "column op value" only when the combo has a selection whose value isn't "-1". The
    ''' default operator is equality.
    ''' </summary>
    Private Function GetComboFilter(ByVal strFilter As String, ByVal cbx As ComboBox, ByVal strColumnName As String, Optional ByVal strComparison As String = "=") As String
        If cbx.SelectedIndex <> -1 AndAlso cbx.SelectedValue.ToString <> "-1" Then
            Return AppendFilter(strFilter, strColumnName & " " & strComparison & " " & cbx.SelectedValue.ToString)
        Else
            Return strFilter
        End If
    End Function

    Private Sub cbxActuators_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        FilterActuators()
        Dim cbx As ComboBox = DirectCast(sender, ComboBox)
        ' Once the user changes a combo, its name is dropped from AutoSelectedComboBoxes.
        If AutoSelectedComboBoxes.Contains(cbx.Name) Then AutoSelectedComboBoxes.Remove(cbx.Name)
    End Sub

    ''' <summary>
    ''' Same ignored-field scheme as GetValveFilter. This method is passed as a delegate to each
    ''' drop-down refresh in FilterActuatorDropDowns.
    ''' </summary>
    Private Function GetActuatorFilter(Optional ByVal strIgnoredFilterField As String = "") As String
        Dim strFilter As String = String.Empty
        For Each kvp As KeyValuePair(Of String, ComboBox) In ActuatorComboBoxes
            If strIgnoredFilterField <> kvp.Key Then strFilter = GetComboFilter(strFilter, kvp.Value, kvp.Key)
        Next

        If strIgnoredFilterField <> "ActuatorValveCloseOff" Then strFilter = GetComboFilter(strFilter, cbxCloseOff, "ActuatorValveCloseOff")
        If strIgnoredFilterField <> "ActuatorAuxSwitches" Then
            ' Aux-switch value 2 also accepts rows with 3, and every other value must match
            ' exactly.
            If cbxAuxSwitch.SelectedIndex >= 0 AndAlso cbxAuxSwitch.SelectedValue.ToString = "2" Then
                strFilter = AppendFilter(strFilter, "(ActuatorAuxSwitches = 2 OR ActuatorAuxSwitches = 3)")
            Else
                strFilter = GetComboFilter(strFilter, cbxAuxSwitch, "ActuatorAuxSwitches", "=")
            End If
        End If

        If strIgnoredFilterField <> "ActuatorSignal" AndAlso cbxControl.SelectedIndex > 1 Then
            strFilter = AppendFilter(strFilter, "(ActuatorSignal =" & cbxControl.SelectedValue.ToString & " OR ActuatorSignal = 3)")
        End If

        If strIgnoredFilterField <> "ActuatorPowerSourceFlags" AndAlso cbxPowerSource.SelectedIndex >= 0 AndAlso cbxPowerSource.SelectedValue.ToString <> "-1" Then
            Dim strFlagValue As String = cbxPowerSource.SelectedValue.ToString

            ' AM builds its power-source clause through GetActuatorPowerSourceFlagsFilter. Other
            ' regions match the value in the pipe-delimited flags list.
            If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then

                strFilter = AppendFilter(strFilter, GetActuatorPowerSourceFlagsFilter(strFlagValue))
            Else
                strFilter = AppendFilter(strFilter, "ActuatorPowerSourceFlags LIKE '%|" & strFlagValue & "|%'")
            End If
        End If

        If strIgnoredFilterField <> "ActuatorSignalRange" AndAlso cbxActuatorSignalRange.SelectedIndex >= 0 AndAlso cbxActuatorSignalRange.SelectedValue.ToString <> "-1" Then

            Dim strFlagValue As String = cbxActuatorSignalRange.SelectedValue.ToString
            strFilter = AppendFilter(strFilter, GetActuatorControlSignalFilter(strFlagValue))
        End If

        If strIgnoredFilterField <> "ActuatorDamperPreselect" AndAlso
            cbxSafetyFunction.SelectedIndex >= 0 AndAlso
            cbxSafetyFunction.SelectedValue.ToString <> "-1" Then

            Dim strFlagValue As String = cbxSafetyFunction.SelectedValue.ToString
            strFilter = GetComboFilter(strFilter, cbxSafetyFunction, "ActuatorDamperPreselect", "=")
        End If

        ' In steam mode, actuators whose max inlet pressure is below the differential pressure are
        ' excluded. A value of 0 counts as no limit.
        If _
            ApplicationMode = ValveApplicationMode.Steam And _
            Me.DifferentialPressure > 0 Then strFilter = AppendFilter(strFilter, "(MaxInletPressure = 0 OR MaxInletPressure >= " & Me.DifferentialPressure & ")")

        Return strFilter
    End Function

    Private Sub FilterActuators()
        ' IgnoreActuatorFilter is a reentrancy counter. Changing the row filter or refreshing the
        ' drop-downs can change combo selections, which calls back here, and those nested calls
        ' exit at once.
        If ActuatorsDataView Is Nothing OrElse IgnoreActuatorFilter <> 0 Then Exit Sub
        IgnoreActuatorFilter += 1

        ' The count is taken before refiltering, so the warning shows only when a non-empty list
        ' becomes empty, not when it was already empty.
        Dim bolZeroActuators As Boolean = (ActuatorsDataView.Count = 0)
        ActuatorsDataView.RowFilter = GetActuatorFilter()
        FilterActuatorDropDowns()

        IgnoreActuatorFilter -= 1
        If ActuatorsDataView.Count = 0 AndAlso Not bolZeroActuators Then SwMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errNoActuatorsForSelection"))
    End Sub

    Private Sub FilterActuatorDropDowns()
        Dim dt As DataTable = ActuatorsDataView.Table
        ' Each entry pairs a combo value with a list of values. The lists go to
        ' FilterDropDownTableOnDataTable with the actuator table and GetActuatorFilter.
        Dim colCBIfC As New DalvirixComboBoxIfContainsList From {
            New DalvirixComboBoxIfContains(4, New Integer() {3, 5}),
            New DalvirixComboBoxIfContains(7, New Integer() {1, 3, 5})
        }
        DalvirixComboBox.FilterDropDownTableOnDataTable("ActuatorPowerSourceFlags", cbxPowerSource, dt, AddressOf GetActuatorFilter, colCBIfC, Me)
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            colCBIfC = New DalvirixComboBoxIfContainsList From {
                New DalvirixComboBoxIfContains(3, New Integer() {2})
            }
            DalvirixComboBox.FilterDropDownTableOnDataTable(cbxAuxSwitch, dt, AddressOf GetActuatorFilter, colCBIfC, Me)
        End If
        colCBIfC = New DalvirixComboBoxIfContainsList

        ' SelectedValveRow must be set here. A row with ValvePressureIndependent = 2 whose part
        ' number and description lack "piccv" gets a shorter list for value 7: {4, 7} instead of
        ' {4, 5, 6, 7}.
        If SelectedValveRow("ValvePressureIndependent").ToString = "2" AndAlso Not SelectedValveRow("MfgPartNumber").ToString.ToLower.Contains("piccv") AndAlso Not SelectedValveRow("ValveDescription").ToString.ToLower.Contains("piccv") Then
            colCBIfC.Add(New DalvirixComboBoxIfContains(7, New Integer() {4, 7}))
        Else
            colCBIfC.Add(New DalvirixComboBoxIfContains(7, New Integer() {4, 5, 6, 7}))
        End If

        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxActuatorSignalRange, dt, AddressOf GetActuatorFilter, colCBIfC, Me)

        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            DalvirixComboBox.FilterDropDownTableOnDataTable(cbxNemaRating, dt, AddressOf GetActuatorFilter, Nothing, Me)
        End If

        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxSafetyFunction, dt, AddressOf GetActuatorFilter, Nothing, Me)
        DalvirixComboBox.FilterDropDownTableOnDataTable(ActuatorValveCloseOffProperty, cbxCloseOff, dt, AddressOf GetActuatorFilter, Nothing, Me, "ActuatorValveCloseOff")
    End Sub

    Private Sub CalculateKvCv()
        ' The current text is parsed so it can be compared with the recalculated value.
        Dim Kvs As Double = Aldenor.Types.SwDouble.Parse(txtCv.Text, 0)

        Dim recalculatedCv As Double = DalvirixCalculations.CalculateKvCv(ApplicationMode, Flow, DifferentialPressure, OutletPressure, SelectedControl)

        ' The result is rounded to two places, matching the "F2" text. The box is rewritten only
        ' when the value differs, which avoids raising TextChanged again with the same number.
        Dim displayedCv As Double = Math.Round(DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(recalculatedCv), 2, MidpointRounding.AwayFromZero)
        If Kvs <> displayedCv Then
            txtCv.Text = displayedCv.ToString("F2")
        End If
    End Sub

    Private Sub txtFlow_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtFlow.LostFocus
        FlowChanged()
    End Sub

    Private Sub txtDiffPressure_LostFocus(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtDiffPressure.LostFocus
        DifferentialPressureChanged()
    End Sub

    Private Sub txtOutletPressure_LostFocus(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtOutletPressure.LostFocus
        OutletPressureChanged()
    End Sub

    Private Sub txtCv_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCv.LostFocus
        CvChanged()
    End Sub

    ''' <summary>
    ''' Pressure-independent valves are filtered on flow directly, so they are refiltered at once.
    ''' Other valves get a new Cv, and a valve refilter runs only when IsButterflyValveTypeOnlyAm is
    ''' True.
    ''' </summary>
    Private Sub FlowChanged()
        If IsPressureIndependent Then
            FilterValves()
            If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            End If
        Else
            CalculateKvCv()
            If IsButterflyValveTypeOnlyAm Then
                FilterValves()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Differential pressure also feeds the steam inlet-pressure clause in GetActuatorFilter, so
    ''' actuators are refiltered as well once their view exists.
    ''' </summary>
    Private Sub DifferentialPressureChanged()
        CalculateKvCv()
        FilterValves()
        If ActuatorsDataView IsNot Nothing Then
            FilterActuators()
        End If
    End Sub

    Private Sub OutletPressureChanged()
        CalculateKvCv()
        FilterValves()
    End Sub

    ''' <summary>
    ''' The valves are refiltered first, and then CalculateEffectiveDpv and FindDisplayedColumn run.
    ''' </summary>
    Private Sub CvChanged()
        FilterValves()

        CalculateEffectiveDpv()

        FindDisplayedColumn()

    End Sub

    ''' <summary>
    ''' Detaches the four TextChanged handlers so the boxes can be set in code without calling
    ''' CvInputChanged. AddTxtHandlers reattaches them.
    ''' </summary>
    Private Sub RemoveTxtHandlers()
        RemoveHandler txtFlow.TextChanged, AddressOf txtFlow_TextChanged
        RemoveHandler txtDiffPressure.TextChanged, AddressOf txtDiffPressure_TextChanged
        RemoveHandler txtOutletPressure.TextChanged, AddressOf txtOutletPressure_TextChanged
        RemoveHandler txtCv.TextChanged, AddressOf txtCv_TextChanged
    End Sub

    Private Sub AddTxtHandlers()
        AddHandler txtFlow.TextChanged, AddressOf txtFlow_TextChanged
        AddHandler txtDiffPressure.TextChanged, AddressOf txtDiffPressure_TextChanged
        AddHandler txtOutletPressure.TextChanged, AddressOf txtOutletPressure_TextChanged
        AddHandler txtCv.TextChanged, AddressOf txtCv_TextChanged
    End Sub

    ''' <summary>
    ''' Each keystroke reports which input changed through CvInputChanged, while recalculation and
    ''' filtering wait for LostFocus.
    ''' </summary>
    Private Sub txtFlow_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFlow.TextChanged
        CvInputChanged("Flow")
    End Sub

    Private Sub txtDiffPressure_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDiffPressure.TextChanged
        CvInputChanged("DifferentialPressure")
    End Sub

    Private Sub txtOutletPressure_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtOutletPressure.TextChanged
        CvInputChanged("OutletPressure")
    End Sub

    Private Sub txtCv_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCv.TextChanged
        CvInputChanged("Cv")
    End Sub

#End Region

End Class

#Region " Aldenor.Dalvirix Namespace "

#End Region
