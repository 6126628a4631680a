' Builds DataView row-filter expressions that narrow a valve table and an actuator table to the
' parts that match the chosen medium, body styles, flow, pressures and drop-down selections. It
' also recalculates the flow coefficient when inputs change. GetValveFilter starts from
' GetValveApplicationFilter, which takes in GetCheckedBodyFilter and, for each checked
' pressure-independent style, GetFlowFilter. Clauses are joined with AND through AppendFilter, and
' flag columns are matched as pipe-delimited tokens. GetActuatorFilter works the same way but also
' reads the selected valve row. Lost-focus handlers send edits through CalculateKvCv, FilterValves
' and FilterActuators, and CheckEuCriticalPressureRatio can stop the recalculation.
Imports System.Data.OleDb
Imports Aldenor.Data
Imports Aldenor.Types
Imports Aldenor.Windows.Forms
Imports System.Drawing.Printing

Partial Public Class uctWaterAssemblyPartSelectionV3
    Inherits DalvirixPartSelector

#Region " Filtering "

    ''' <summary>
    ''' Produces the medium, body-style, application, Cv and pressure part of the valve filter. It
    ''' also switches the flow-unit control: water shows the unit combo again, while steam fixes the
    ''' unit to m3/h and shows a label in its place.
    ''' </summary>
    Private Function GetValveApplicationFilter() As String

        Dim strFilter As String = String.Empty
        Dim strBodyFilter As String
        Dim dblCalcFlow As Double
        Dim dblCalcFlowS2 As Double

        ' The medium is matched by comparing display texts in lower case, so the case of the item
        ' text does not matter.
        If cbxMedium.SelectedItem IsNot Nothing Then
            Select Case cbxMedium.SelectedItem.ToString.ToLower
                Case WaterText.ToLower
                    strFilter = "ValveMediumLiquid <> 0"

                    ' Shows the water unit in use again after steam set m3/h.
                    cbxFlowUnits.SelectedItem = DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)
                    cbxFlowUnits.Visible = True
                    lblFlowUnits.Visible = False
                Case SteamText.ToLower

                    strFilter = "ValveMediumSteam <> 0"

                    cbxFlowUnits.SelectedItem = FlowM3hText
                    cbxFlowUnits.Visible = False
                    lblFlowUnits.Visible = True

            End Select
        End If

        ' The body-style clause is appended with separator replacement turned off, so its text
        ' goes into the filter unchanged.
        strBodyFilter = GetCheckedBodyFilter()

        strFilter = AppendFilter(strFilter, strBodyFilter, True)

        ' With no application chosen, rows whose pressure-independent flags contain the token 2
        ' are dropped. The pipes around the token keep it from matching values such as 12.
        If cbxApplication.SelectedIndex = -1 Then
            strFilter = AppendFilter(strFilter, "ValvePressureIndependentFlags NOT LIKE '%|2|%'")
        Else
            strFilter = GetComboFlagsFilter(strFilter, cbxApplication, "ValvePressureIndependentFlags")
        End If

        ' Pressure-independent selections are limited by flow in GetFlowFilter, so only the other
        ' case requires a positive Cv rating and, further down, a Cv window.
        If Not IsPressureIndependent Then
            strFilter = AppendFilter(strFilter, "ValveCvRating > 0")
        End If

        dblCalcFlow = Flow
        dblCalcFlowS2 = FlowS2

        If Not IsPressureIndependent Then

            'we filter CV here not Kv to now break the selection in case of changing the unit
            Dim dblCv As Double = CvKvs
            Dim dblCvS2 As Double = CvKvsS2

            Const cstrCVField As String = "ValveCvRating"

            Const cstrCvControlField As String = "ValveCvRatingControl"
            Const cstrValveCv60 As String = "ValveCvRating60"

            Dim strCVFilter As String = String.Empty
            Dim strCVS2Filter As String = String.Empty

            If dblCv > 0 Then
                ' The window runs from 60% to 120% of the required Cv, rounded outward to one
                ' decimal. For example, Cv 3.33 gives floor(19.98)/10 = 1.9 and ceil(39.96)/10 =
                ' 4.0.
                Dim dblMinCVCalc As Double = Math.Floor(dblCv * 0.6 * 10) / 10
                Dim dblMaxCVCalc As Double = Math.Ceiling(dblCv * 1.2 * 10) / 10

                ' With a butterfly control style checked, a row passes when its control Cv lies in
                ' the window, or when it is not body style 10 and its plain Cv rating lies in the
                ' window.
                If ButterflyControlSelected Then
                    strCVFilter = "((" & cstrCvControlField & " >= " & dblMinCVCalc.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND " & cstrCvControlField & " <= " & dblMaxCVCalc.ToString(System.Globalization.CultureInfo.InvariantCulture) & ") OR (ValveBodyStyle <> 10 AND " & cstrCVField & " >= " & dblMinCVCalc.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND " & cstrCVField & " <= " & dblMaxCVCalc.ToString(System.Globalization.CultureInfo.InvariantCulture) & "))"
                Else
                    strCVFilter = "(" & cstrCVField & " >= " & dblMinCVCalc.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND " & cstrCVField & " <= " & dblMaxCVCalc.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                End If

                strFilter = AppendFilter(strFilter, strCVFilter)
            End If

            ' For six-way-only selections that have a second Cv, ValveCvRating60 is bounded above
            ' by 120% of that Cv, rounded up to one decimal.
            If SixWayCcvValveTypeOnly Then
                If dblCvS2 > 0 Then
                    Dim dblMaxCvCalcS2 As Double = Math.Ceiling(dblCvS2 * 1.2 * 10) / 10
                    strCVS2Filter = "(" & cstrValveCv60 & " >= " & dblCalcFlowS2.ToString(System.Globalization.CultureInfo.InvariantCulture) & " And " & cstrValveCv60 & " <= " & dblMaxCvCalcS2.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    strFilter = AppendFilter(strFilter, strCVS2Filter)
                End If
            End If
        End If

        'compare diff pressure only if steam
        If SelectedMedium = ValveMedium.Steam And DifferentialPressure > 0 Then
            ' Both the actuator-valve and the valve inlet limits must cover the differential
            ' pressure. A limit of 0 or NULL counts as unlimited and keeps the row.
            strFilter = AppendFilter(strFilter, "(ActuatorValveMaxInletPressure = 0 Or ActuatorValveMaxInletPressure Is NULL Or ActuatorValveMaxInletPressure >= " & DifferentialPressure.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
            strFilter = AppendFilter(strFilter, "(ValveMaxInletPressure = 0 Or ValveMaxInletPressure Is NULL Or ValveMaxInletPressure >= " & DifferentialPressure.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
        End If

        ' For water, each row's liquid differential-pressure limit must be at least (flow /
        ' ValveCvRating)², evaluated per row inside the expression and scaled by 100 in the EU
        ' region. For example, flow 5 with a Cv rating of 2.5 gives 4, or 400 in the EU. A limit
        ' of 0 keeps the row.
        If SelectedMedium = ValveMedium.Water AndAlso DifferentialPressure > 0 Then
            Dim validator As Double = DifferentialPressure
            Dim coefficient As Double = 1
            If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
                validator *= 100
                coefficient = 100
            End If
            strFilter = AppendFilter(strFilter, "(ValveMaxDiffPressureLiquid >= " & coefficient & "*(" & dblCalcFlow.ToString(System.Globalization.CultureInfo.InvariantCulture) & "/ValveCvRating * " & dblCalcFlow.ToString(System.Globalization.CultureInfo.InvariantCulture) & "/ValveCvRating) Or ValveMaxDiffPressureLiquid = 0)")
        End If

        Return strFilter
    End Function

    ''' <summary>
    ''' Combines the application filter with every valve drop-down selection. Leaving out the clause
    ''' for the column named in strIgnoredFilterField lets a caller evaluate all other criteria
    ''' without that column's own choice.
    ''' </summary>
    Private Function GetValveFilter(Optional ByVal strIgnoredFilterField As String = "") As String
        Dim strFilter As String

        strFilter = GetValveApplicationFilter()

        ' Each entry pairs a column name with its combo and is filtered by plain equality on the
        ' selected value.
        For Each kvp As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            If kvp.Key <> strIgnoredFilterField Then
                strFilter = GetComboFilter(strFilter, kvp.Value, kvp.Key)
            End If
        Next kvp

        If strIgnoredFilterField <> "ValveBodySize" Then _
            strFilter = GetComboFilter(strFilter, cbxBodySize, "ValveBodySize")

        ' Maximum temperature uses >=, so valves rated at or above the chosen temperature remain.
        If strIgnoredFilterField <> "ValveMaxTemp" Then _
            strFilter = GetComboFilter(strFilter, cbxMaxTemp, "ValveMaxTemp", ">=")

        ' The AP region matches the pattern as a flag token and the body rating numerically. Other
        ' regions compare the EU body rating as quoted text, match the PN rating as a flag token
        ' and compare the pattern numerically.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
            If strIgnoredFilterField <> "ValvePatternFlags" _
               AndAlso cbxPattern.SelectedIndex <> -1 _
               AndAlso cbxPattern.SelectedValue.ToString <> "-1" Then
                Dim strPatternFlags = cbxPattern.SelectedValue.ToString
                strFilter = AppendFilter(strFilter, "ValvePatternFlags Like '%|" & strPatternFlags & "|%'")
            End If
            If strIgnoredFilterField <> "ValveBodyRating" Then _
            strFilter = GetComboFilter(strFilter, cbxBodyRating, "ValveBodyRating")
        Else
            If strIgnoredFilterField <> "ValveBodyRatingEu" _
               AndAlso cbxBodyRating.SelectedIndex <> -1 _
               AndAlso cbxBodyRating.SelectedValue.ToString <> "-1" Then
                Dim strEUBodyRating = cbxBodyRating.SelectedValue.ToString
                strFilter = AppendFilter(strFilter, "ValveBodyRatingEu = '" & strEUBodyRating & "'")
            End If

            If strIgnoredFilterField <> "ValveBodyRatingPnFlags" _
                AndAlso cbxBodyRatingPn.SelectedIndex <> -1 _
                AndAlso cbxBodyRatingPn.SelectedValue.ToString <> "-1" Then
                Dim strBodyRatingPnFlags = cbxBodyRatingPn.SelectedValue.ToString
                strFilter = AppendFilter(strFilter, "ValveBodyRatingPnFlags LIKE '%|" & strBodyRatingPnFlags & "|%'")
            End If

            If strIgnoredFilterField <> "ValvePattern" Then _
            strFilter = GetComboFilter(strFilter, cbxPattern, "ValvePattern")
        End If

        If strIgnoredFilterField <> "ValveLeakage" Then _
            strFilter = GetComboFilter(strFilter, cbxLeakageRate, "ValveLeakage")

        If strIgnoredFilterField <> "ValveOperatingModeFlags" _
                      AndAlso cbxOperatingMode.SelectedIndex <> -1 _
                      AndAlso cbxOperatingMode.SelectedValue.ToString <> "-1" Then
            Dim strOperatingModeFlags = cbxOperatingMode.SelectedValue.ToString
            strFilter = AppendFilter(strFilter, "ValveOperatingModeFlags LIKE '%|" & strOperatingModeFlags & "|%'")
        End If

        ' For steam, the smallest acceptable body size comes from the calculated minimum DN. When
        ' no body-size value is found for it, the lower bound becomes 100000.
        If ApplicationMode = ValveApplicationMode.Steam Then
            Dim dblMinValveDN As Double = DalvirixCalculations.CalculateSteamMinDN(Flow, DifferentialPressure, OutletPressure)
            If dblMinValveDN > 0 Then
                Dim intMinimumBodySizeValue As Integer = DalvirixCalculations.FindMinBodySizeValue(dblMinValveDN)
                If intMinimumBodySizeValue = 0 Then
                    strFilter = AppendFilter(strFilter, "ValveBodySize >= 100000")
                Else
                    strFilter = AppendFilter(strFilter, "ValveBodySize >= " & intMinimumBodySizeValue.ToString)
                End If
            End If
        End If

        Return strFilter

    End Function

    ''' <summary>
    ''' Builds one clause for each checked body-style check box, taken from the
    ''' ValvePreselectionItem in its Tag, and ORs the clauses together. Two checked styles give the
    ''' form "(A OR B) ", and none gives an empty string, so AppendFilter then adds nothing.
    ''' </summary>
    Private Function GetCheckedBodyFilter() As String
        Dim strFilter As String = String.Empty
        Dim strValveStyleFilter As String = String.Empty

        For Each chk As CheckBox In GetBodyStyleCheckBoxes()
            If chk.Checked Then
                Dim item = DirectCast(chk.Tag, ValvePreselectionItem)

                ' An AltStyle other than the enum's default value means the check box also covers
                ' a second body style, which is ORed in. A QCV alternative only counts in pattern
                ' 5.
                If item.AltStyle <> Nothing Then
                    'determine filter if has multiple body style

                    strValveStyleFilter = "ValveBodyStyle = " & CInt(item.Style).ToString
                    'if it,s QCV, filtering need to add "Pattern" by magic number to get the right result

                    If item.AltStyle = ValveBodyStyle.QCV Then
                        strValveStyleFilter = "(" & strValveStyleFilter & " OR (ValveBodyStyle = " & CInt(item.AltStyle).ToString & " AND ValvePattern = 5))"
                        'in other case, CPV, the filtering dont need to add "pattern" because the magic number difference
                    Else
                        strValveStyleFilter = "(" & strValveStyleFilter & " OR ValveBodyStyle = " & CInt(item.AltStyle).ToString & ")"
                    End If
                Else
                    strValveStyleFilter = "ValveBodyStyle = " & CInt(item.Style).ToString
                End If

                ' CCV items are split by pattern: the six-way item takes only pattern 8 rows, and
                ' any other CCV item excludes them. GetBodyStyleCheckBox mirrors this split.
                If item.Style = ValveBodyStyle.CCV Then
                    If item.Patterns(0) = ValvePattern.SixWay Then
                        strValveStyleFilter = "(" & strValveStyleFilter & " AND ValvePattern = 8)"
                    Else
                        strValveStyleFilter = "(" & strValveStyleFilter & " AND ValvePattern <> 8)"
                    End If
                End If

                If item.Style = ValveBodyStyle.QCV Then
                    strValveStyleFilter = "(" & strValveStyleFilter & " AND ValvePattern = 1)"
                End If

                ' For these styles, GetFlowFilter rewrites the style clause in place through its
                ' ByRef parameter to add the flow range.
                If item.Style = ValveBodyStyle.PIFLV _
               OrElse item.Style = ValveBodyStyle.PIQCV _
               OrElse item.Style = ValveBodyStyle.PI6WCCV _
               OrElse item.Style = ValveBodyStyle.PICCV _
               OrElse item.Style = ValveBodyStyle.EPIV _
               OrElse item.Style = ValveBodyStyle.EV Then
                    GetFlowFilter(strValveStyleFilter, item.Style)
                End If

                ' Butterfly items are split by application: control valves need flag token 3, and
                ' shut-off valves need token 4 or 5.
                If item.Style = ValveBodyStyle.Butterfly Then
                    If item.Application(0) = ValveApplication.ControlValve Then
                        strValveStyleFilter = "(" & strValveStyleFilter & " AND ValvePressureIndependentFlags LIKE '%|3|%'" & ")"
                    ElseIf item.Application(0) = ValveApplication.ShutOffValve Then
                        'Pressure independent butterfly should contain linearControlOnly
                        strValveStyleFilter = "(" & strValveStyleFilter & " AND (ValvePressureIndependentFlags LIKE '%|4|%'" & " OR ValvePressureIndependentFlags LIKE '%|5|%'))"
                    End If
                End If

                ' The first clause is taken as it is, and each later one is joined with OR.
                If strFilter = String.Empty Then
                    strFilter += strValveStyleFilter
                Else
                    strFilter += " OR " & strValveStyleFilter
                End If
            End If
        Next chk

        If strFilter = String.Empty OrElse strFilter Is Nothing Then
            Return String.Empty
        Else
            Return "(" & strFilter & ") "
        End If
    End Function

    ''' <summary>
    ''' Adds a flow range to strFilter for one style, converting the entered m3/h flow into the unit
    ''' each style's columns use. Nothing is added when the flow is not positive or the selection is
    ''' not pressure independent.
    ''' </summary>
    Private Sub GetFlowFilter(ByRef strFilter As String, ByVal valveType As ValveBodyStyle)
        Dim dblFlow As Double = Flow
        Dim dblFlowS2 As Double = FlowS2
        If dblFlow > 0 Then
            If IsPressureIndependent Then
                Dim dblCalcFlow As Double
                Dim dblCalcFlowWithDp As Double

                ' Each flow is compared in the unit of its columns, as the recommendations (V3.9)
                ' and range messages (V3.6) convert: l/h for PIQCV/PIFLV, l/s for ValveFlow, l/min for PI6WCCV.
                Dim dblCalcFlowFromUnitM3h As Double = Math.Round(DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow, FlowWaterUnits.Units.m3h, FlowWaterUnits.Units.lh), 4)
                Dim dblCalcFlowFromUnitLSec As Double = Math.Round(DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow, FlowWaterUnits.Units.m3h, FlowWaterUnits.Units.GPM), 4)

                If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
                    ' In the EU, the ValveFlow comparison uses the flow converted to l/s.
                    dblCalcFlow = Math.Round(DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow, FlowWaterUnits.Units.m3h, FlowWaterUnits.Units.ls), 4)
                    dblCalcFlowWithDp = 3 * Math.Round(DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow, FlowWaterUnits.Units.m3h, FlowWaterUnits.Units.lh), 4)
                Else
                    ' Outside the EU the raw flow is used: a third of it, but 101 when it exceeds
                    ' 115 and the flow itself above 713. So 60 gives 20, 200 gives 101 and 800
                    ' gives 800.
                    dblCalcFlow = dblFlow / 3

                    If dblFlow > 713 Then
                        dblCalcFlow = dblFlow
                    ElseIf dblFlow > 115 Then
                        dblCalcFlow = 101
                    End If
                    dblCalcFlowWithDp = 3 * dblFlow

                    If dblFlow < 76 Then
                        dblCalcFlowWithDp = 100
                    End If
                End If


                ' Each branch opens a parenthesis before the style clause and ends its appended
                ' clause with one extra closing parenthesis. The result reads "(style AND
                ' (range))" and stays a single operand of the OR in GetCheckedBodyFilter.
                If valveType = ValveBodyStyle.PIQCV Then
                        strFilter = "(" & strFilter
                        strFilter = AppendFilter(strFilter, "(ValveVNomPiqcv >= " & dblCalcFlowFromUnitM3h.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND (ValveVMaxPos1) <=" & dblCalcFlowFromUnitM3h.ToString(System.Globalization.CultureInfo.InvariantCulture) & "))")

                    ElseIf valveType = ValveBodyStyle.PIFLV Then
                        strFilter = "(" & strFilter
                        strFilter = AppendFilter(strFilter, "(" & dblCalcFlowFromUnitM3h.ToString(System.Globalization.CultureInfo.InvariantCulture) & " >= ValvePiflvExtended) AND (" & dblCalcFlowFromUnitM3h.ToString(System.Globalization.CultureInfo.InvariantCulture) & " <= ValveVnomPiqcv * 1.1))")
                        ' Within two bands of the l/h flow, 1140–1234 and 1425–1430, one part
                        ' number is excluded. Because AND binds tighter than OR, this exclusion
                        ' stays with the PIFLV operand.
                        If (1140 <= dblCalcFlowFromUnitM3h AndAlso dblCalcFlowFromUnitM3h <= 1234) Or (1425 <= dblCalcFlowFromUnitM3h AndAlso dblCalcFlowFromUnitM3h <= 1430) Then
                            strFilter = AppendFilter(strFilter, "MfgPartNumber <> 'C215QFL-F'")
                        End If

                    ElseIf valveType = ValveBodyStyle.PI6WCCV Then
                        ' Six-way pressure-independent filtering needs both flows. If either is 0,
                        ' the style clause is left as it is.
                        If dblFlow = 0 OrElse dblFlowS2 = 0 Then
                            'not filter if watch not both flow has number
                            Return
                        End If

                        'it will counter error if there is no valve for 1st flow  number but due to watches its needed
                        Dim dblCalcFlowFromSmallerFlowUnitFordV0 As Double = 0
                        Dim dblCalcFlowFromBiggerFlowUnitFordV0 As Double = 0

                        ' Flows are converted to l/min only when this is the only style selected:
                        ' the larger flow is compared with the nominal flow and the smaller one
                        ' with ValveV0. Otherwise both bounds stay 0.
                        If Pi6wccvTypeSelected AndAlso CountOfSelectedValveTypes = 1 Then
                            dblCalcFlowFromSmallerFlowUnitFordV0 = Math.Round(DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Math.Min(dblFlow, dblFlowS2), FlowWaterUnits.Units.m3h, FlowWaterUnits.Units.lm), 4)
                            dblCalcFlowFromBiggerFlowUnitFordV0 = Math.Round(DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Math.Max(dblFlow, dblFlowS2), FlowWaterUnits.Units.m3h, FlowWaterUnits.Units.lm), 4)
                        End If

                        strFilter = "(" & strFilter
                        strFilter = AppendFilter(strFilter, "(ValveVNomPi6wccv >= " & dblCalcFlowFromBiggerFlowUnitFordV0.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND ValveV0 <= " & dblCalcFlowFromSmallerFlowUnitFordV0.ToString(System.Globalization.CultureInfo.InvariantCulture) & "))")
                    Else
                        ' Other styles keep rows where the computed flow lies between
                        ' ValveVnomCoefficient × ValveFlow and ValveFlow.
                        strFilter = "(" & strFilter
                        strFilter = AppendFilter(strFilter, "(ValveFlow >= " & dblCalcFlow.ToString(System.Globalization.CultureInfo.InvariantCulture) _
                                                     & " AND " & "(ValveVnomCoefficient * ValveFlow) <= " & dblCalcFlow.ToString(System.Globalization.CultureInfo.InvariantCulture) & "))")
                    End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the check boxes of all preselection items in order, or an empty list when none are
    ''' loaded, so callers can loop without a null check.
    ''' </summary>
    Private Function GetBodyStyleCheckBoxes() As List(Of CheckBox)
        Dim _checkBoxes = New List(Of CheckBox)

        If PreselectionItems Is Nothing Then
            Return _checkBoxes
        End If

        For Each item In PreselectionItems
            _checkBoxes.Add(item.CheckBox)
        Next item

        Return _checkBoxes
    End Function

    ''' <summary>
    ''' Maps a valve row back to the check box whose style or alternative style equals the row's
    ''' body style, reading a missing value as 0. For CCV, the six-way item only claims pattern 8
    ''' rows and the other CCV item the rest. The first matching item wins, and Nothing is returned
    ''' when none matches.
    ''' </summary>
    Private Function GetBodyStyleCheckBox(ByVal drValve As DataRow) As CheckBox
        If PreselectionItems Is Nothing Then
            Return Nothing
        End If

        For Each item In PreselectionItems
            'If style not equal and AltStyle not equal stop performing codes in if statement

            If Not item.Style = SwDataRow.GetIntegerValue(drValve, "ValveBodyStyle", 0, 0) AndAlso
                Not item.AltStyle = SwDataRow.GetIntegerValue(drValve, "ValveBodyStyle", 0, 0) Then
                Continue For
            End If

            If item.Style = ValveBodyStyle.CCV Then
                If item.Pattern = ValvePattern.SixWay Then
                    If SwDataRow.GetIntegerValue(drValve, "ValvePattern", 0, 0) = 8 Then
                        Return item.CheckBox
                    End If
                Else
                    If SwDataRow.GetIntegerValue(drValve, "ValvePattern", 0, 0) <> 8 Then
                        Return item.CheckBox
                    End If
                End If
            Else
                Return item.CheckBox
            End If
        Next item

        Return Nothing
    End Function

    ''' <summary>
    ''' Joins a clause onto a filter with AND and a trailing space, and returns the filter unchanged
    ''' for an empty clause. Unless told otherwise, it swaps the culture's decimal separator for a
    ''' dot as the expression syntax expects. Because strFilter is ByRef, the caller's variable also
    ''' gets the " AND " suffix, and callers then assign the return value over it.
    ''' </summary>
    Private Function AppendFilter(ByRef strFilter As String, ByVal strClause As String, Optional ByVal boolIgnoreDecimalSeperator As Boolean = False) As String
        If strClause = String.Empty Then
            Return strFilter
        Else
            If strFilter <> String.Empty Then
                strFilter = strFilter & " AND "
            End If
            If boolIgnoreDecimalSeperator Then
                Return strFilter & strClause & " "
            End If
            Return strFilter & strClause.Replace(Globalization.SwCulture.DecimalSeparator, ".") & " "
        End If
    End Function

    ''' <summary>
    ''' Adds "column comparison value" for the combo's selected value without quotes, so it fits
    ''' numeric columns. No selection, or the value -1, leaves the filter unchanged.
    ''' </summary>
    Private Function GetComboFilter(ByVal strFilter As String, ByVal cbx As ComboBox, ByVal strColumnName As String, Optional ByVal strComparison As String = "=") As String
        If cbx.SelectedIndex <> -1 Then
            If cbx.SelectedValue.ToString <> "-1" Then
                Return AppendFilter(strFilter, strColumnName & " " & strComparison & " " & cbx.SelectedValue.ToString)
            End If
        End If
        Return strFilter
    End Function

    ''' <summary>
    ''' Works like GetComboFilter but matches the selected value as a pipe-delimited token inside a
    ''' flags column.
    ''' </summary>
    Private Function GetComboFlagsFilter(ByVal strFilter As String, ByVal cbx As ComboBox, ByVal strColumnName As String) As String
        If cbx.SelectedIndex <> -1 Then
            If cbx.SelectedValue.ToString <> "-1" Then
                Return AppendFilter(strFilter, strColumnName & " LIKE '%|" & cbx.SelectedValue.ToString & "|%'")
            End If
        End If
        Return strFilter
    End Function

    ''' <summary>
    ''' Refilters the actuators when an actuator combo changes, then removes that combo's name from
    ''' AutoSelectedComboBoxes.
    ''' </summary>
    Private Sub cbxActuators_SelectedIndexChanged(sender As Object, e As EventArgs)
        FilterActuators()
        Dim cbx As ComboBox
        cbx = CType(sender, ComboBox)
        If AutoSelectedComboBoxes.Contains(cbx.Name) Then
            AutoSelectedComboBoxes.Remove(cbx.Name)
        End If

    End Sub

#End Region

#Region " Filtering Actuators "

    ''' <summary>
    ''' Builds the actuator row filter from the actuator drop-downs, plus limits taken from the
    ''' selected valve and the entered pressure and flow. As in GetValveFilter,
    ''' strIgnoredFilterField leaves out one column's clause.
    ''' </summary>
    Private Function GetActuatorFilter(Optional ByVal strIgnoredFilterField As String = "") As String
        Dim strFilter As String = String.Empty

        For Each kvp As KeyValuePair(Of String, ComboBox) In ActuatorComboBoxes
            If strIgnoredFilterField <> kvp.Key Then
                strFilter = GetComboFilter(strFilter, kvp.Value, kvp.Key)
            End If
        Next kvp

        If strIgnoredFilterField <> ActuatorValveCloseOffProperty Then _
            strFilter = GetComboFilter(strFilter, cbxCloseOff, ActuatorValveCloseOffProperty)

        If strIgnoredFilterField <> "ActuatorAuxSwitches" Then _
            strFilter = GetComboFilter(strFilter, cbxAuxSwitch, "ActuatorAuxSwitches")

        If strIgnoredFilterField <> "ActuatorPowerSourceFlags" Then
            If cbxPowerSource.SelectedIndex >= 0 Then
                If cbxPowerSource.SelectedValue.ToString <> "-1" Then
                    Dim strPowerSourceFlags = cbxPowerSource.SelectedValue.ToString
                    strFilter = AppendFilter(strFilter, "ActuatorPowerSourceFlags LIKE '%|" & strPowerSourceFlags & "|%'")
                End If
            End If
        End If

        If strIgnoredFilterField <> "ActuatorSignalRange" Then
            If cbxActuatorSignalRange.SelectedIndex >= 0 AndAlso cbxActuatorSignalRange.SelectedValue.ToString <> "-1" Then
                Dim controlSignal As String = cbxActuatorSignalRange.SelectedValue.ToString
                strFilter = AppendFilter(strFilter, GetActuatorControlSignalFilter(controlSignal))
            Else
                ' With no signal range chosen, the selected valve sets a default. A PIQCV whose
                ' selected grid cell is orange needs a range containing 150, and a three-way QCV
                ' needs one containing 150 or 200.
                If CInt(Valves.GetValveBodyStyleForValve(SelectedValveMfgPartNumber)) = ValveBodyStyle.PIQCV AndAlso dgvValves.SelectedCells(0).Style.BackColor = Color.Orange Then
                    strFilter = AppendFilter(strFilter, "ActuatorSignalRange LIKE '%150%'")
                ElseIf CInt(Valves.GetValveBodyStyleForValve(SelectedValveMfgPartNumber)) = ValveBodyStyle.QCV AndAlso Valves.GetIntegerValueForValve(SelectedValveMfgPartNumber, "ValvePattern") = ValvePattern.ThreeWay Then
                    strFilter = AppendFilter(strFilter, "(ActuatorSignalRange LIKE '%150%' OR ActuatorSignalRange LIKE '%200%')")
                End If
            End If
        End If
        ' In Germany, ranges containing 110 are always excluded, even when ActuatorSignalRange is
        ' the ignored field.
        If DalvirixGlobals.Current.Country = DalvirixCountry.Germany Then
            strFilter = AppendFilter(strFilter, "ActuatorSignalRange NOT LIKE '%110%'")
        End If

        If strIgnoredFilterField <> "ActuatorFailSafePositionFlags" Then
            If cbxSafetyFunction.SelectedIndex >= 0 Then
                If cbxSafetyFunction.SelectedValue.ToString <> "-1" Then
                    Dim strFailSafePositionFlags = cbxSafetyFunction.SelectedValue.ToString
                    ' Unlike the other flag columns, this match puts no pipe delimiters around the
                    ' value.
                    strFilter = AppendFilter(strFilter, "ActuatorFailSafePositionFlags LIKE '%" & strFailSafePositionFlags & "%'")
                End If
            End If
        End If

        'check the MAX Pressure when selecting steam
        If ApplicationMode = ValveApplicationMode.Steam And DifferentialPressure > 0 Then
            ' As for valves, a steam actuator's maximum inlet pressure of 0 or NULL counts as
            ' unlimited.
            strFilter = AppendFilter(strFilter, "(MaxInletPressure = 0 OR MaxInletPressure IS NULL OR MaxInletPressure >= " & DifferentialPressure.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
        End If

        'check the MAX Pressure when selecting water of EU 
        If ApplicationMode = ValveApplicationMode.Water And Flow > 0 And CvKvs > 0 _
                  And DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
            ' The minimum differential pressure is (Flow / selected valve's Cv rating)² × 100. For
            ' example, flow 10 and a Cv rating of 5 give 400. Actuators whose limit is 0 or NULL
            ' are kept.
            Dim dblValveCvRating As Double = SwDataRow.GetDoubleValue(SelectedValveRow, "ValveCvRating", 0, 0)
            Dim dblMinDPValue As Double = (Flow / dblValveCvRating) ^ 2 * 100
            strFilter = AppendFilter(strFilter, "(ValveMaxDifferentialPressure = 0 OR ValveMaxDifferentialPressure IS NULL OR ValveMaxDifferentialPressure >= " & dblMinDPValue.ToString(System.Globalization.CultureInfo.InvariantCulture) & " )")
        End If

        Return strFilter

    End Function

    ''' <summary>
    ''' Applies GetActuatorFilter to the actuator view and refreshes its drop-downs.
    ''' IgnoreActuatorFilter acts as a re-entry guard: while it is raised, any nested call made
    ''' during the refresh returns at once. The no-actuators message appears only when the count
    ''' falls from above zero to zero, so it is not repeated while the view stays empty.
    ''' </summary>
    Private Sub FilterActuators()
        Dim intLastRowCount As Integer
        Dim intCount As Integer

        If ActuatorsDataView Is Nothing OrElse IgnoreActuatorFilter <> 0 Then
            Return
        End If

        IgnoreActuatorFilter += 1

        intLastRowCount = ActuatorsDataView.Count

        ActuatorsDataView.RowFilter = GetActuatorFilter()

        FilterActuatorDropDowns()

        IgnoreActuatorFilter -= 1

        intCount = ActuatorsDataView.Count

        'Display message if no rows were left.
        If intCount = 0 AndAlso intLastRowCount > 0 Then
            SwMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errNoActuatorsForSelection", ""))
        End If

    End Sub

    ''' <summary>
    ''' Refreshes each actuator drop-down against the underlying actuator table through
    ''' DalvirixComboBox, passing GetActuatorFilter as a delegate. The running-time list is only
    ''' refreshed in the EU region.
    ''' </summary>
    Private Sub FilterActuatorDropDowns()
        Dim dTable As DataTable = ActuatorsDataView.Table
        Dim containList As DalvirixComboBoxIfContainsList

        'cbxPowerSource
        containList = New DalvirixComboBoxIfContainsList
        containList.Add(New DalvirixComboBoxIfContains(4, {3, 5}))
        containList.Add(New DalvirixComboBoxIfContains(7, {1, 3, 5}))
        DalvirixComboBox.FilterDropDownTableOnDataTable("ActuatorPowerSourceFlags", cbxPowerSource, dTable, AddressOf GetActuatorFilter, containList, Me, "")

        'cbxActuatorSignalRange
        containList = New DalvirixComboBoxIfContainsList

        ' The signal-range contain-list differs for a selected valve whose pressure-independent
        ' flags are exactly "|2|" and whose part number and description both lack "piccv",
        ' compared in lower case. This needs SelectedValveRow to be set.
        If SelectedValveRow("ValvePressureIndependentFlags").ToString = "|2|" AndAlso
            Not SelectedValveRow("MfgPartNumber").ToString().ToLower().Contains("piccv") AndAlso
            Not SelectedValveRow("ValveDescription").ToString().ToLower().Contains("piccv") Then
            containList.Add(New DalvirixComboBoxIfContains(7, {4, 7}))
        Else
            containList.Add(New DalvirixComboBoxIfContains(7, {4, 5, 6, 7}))
        End If

        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxActuatorSignalRange, dTable, AddressOf GetActuatorFilter, containList, Me)

        'cbxSafetyFunction
        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxSafetyFunction, dTable, AddressOf GetActuatorFilter, Nothing, Me)

        'cbxCloseOff
        DalvirixComboBox.FilterDropDownTableOnDataTable(ActuatorValveCloseOffProperty, cbxCloseOff, dTable, AddressOf GetActuatorFilter, Nothing, Me, ActuatorValveCloseOffProperty)

        If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
            'cbxRunningTime
            DalvirixComboBox.FilterDropDownTableOnDataTable(cbxRunningTime, dTable, AddressOf GetActuatorFilter, Nothing, Me)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Recalculates the Cv/Kv for the first circuit and writes it to txtCv in display units with
    ''' two decimals. The box is left alone when the value already matches, or when flow,
    ''' differential pressure and outlet pressure are all empty while a positive Cv is present, so a
    ''' Cv typed directly is kept.
    ''' </summary>
    Private Sub CalculateKvCv()
        If Not CheckEuCriticalPressureRatio() Then
            Exit Sub
        End If

        Dim dblCurrent As Double = SwDouble.Parse(txtCv.Text, 0, False)
        Dim dblCalculated As Double = DalvirixCalculations.CalculateKvCv(ApplicationMode, Flow, DifferentialPressure, OutletPressure, SelectedControl)

        If dblCurrent <> dblCalculated And Not (txtFlow.Text = String.Empty And txtDiffPressure.Text = String.Empty And txtOutletPressure.Text = String.Empty And dblCurrent > 0) Then
            txtCv.Text = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(dblCalculated).ToString("F2")
        End If
    End Sub
    ''' <summary>
    ''' Runs the same calculation for the second circuit, using its own flow, differential pressure
    ''' and Cv box but the shared outlet pressure.
    ''' </summary>
    Private Sub CalculateKvCvS2()
        If Not CheckEuCriticalPressureRatio() Then
            Exit Sub
        End If

        Dim dblCurrent As Double = SwDouble.Parse(txtCvS2.Text, 0, False)
        Dim dblCalculated As Double = DalvirixCalculations.CalculateKvCv(ApplicationMode, FlowS2, DifferentialPressureS2, OutletPressure, SelectedControl)

        If dblCurrent <> dblCalculated And Not (txtFlowS2.Text = String.Empty And txtDiffPressureS2.Text = String.Empty And txtOutletPressure.Text = String.Empty And dblCurrent > 0) Then
            txtCvS2.Text = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(dblCalculated).ToString("F2")
        End If
    End Sub

    ''' <summary>
    ''' Applies only to EU steam. It returns False and colours both pressure boxes red when the
    ''' pressures fail the plausibility check, or tomato when they fail the critical-ratio check.
    ''' The warning appears only when the box does not already carry that colour, so repeated
    ''' lost-focus events do not repeat it. Passing both checks restores the default colour, and
    ''' every other region and medium returns True.
    ''' </summary>
    Private Function CheckEuCriticalPressureRatio() As Boolean
        If DalvirixGlobals.Current.Region = DalvirixRegion.EU AndAlso SelectedMedium = ValveMedium.Steam Then
            If Not DalvirixCalculations.CheckPressurePlausibility(DifferentialPressure, OutletPressure) Then
                If txtDiffPressure.BackColor <> Color.Red Then
                    'Diff Pressure dP < Pressure P2 => calculation not possible 
                    txtDiffPressure.BackColor = Color.Red
                    txtOutletPressure.BackColor = Color.Red
                    SwMessageBox.ShowWarning(DalvirixTextTranslations.GetText("errEuSteamPlausibilityCheck", ""))
                End If

                Return False

            ElseIf Not DalvirixCalculations.CheckEuCriticalPressureRatio(DifferentialPressure, OutletPressure) Then
                If txtDiffPressure.BackColor <> Color.Tomato Then
                    'Diff Pressure dP > Pressure P2 > 2*P1 => Critical Pressure Ratio
                    txtDiffPressure.BackColor = Color.Tomato
                    txtOutletPressure.BackColor = Color.Tomato
                    SwMessageBox.ShowWarning(DalvirixTextTranslations.GetText("errEuCriticalRatioCheck", ""))
                End If

                Return False
            End If

            txtDiffPressure.BackColor = Color.FromKnownColor(KnownColor.ControlLightLight)
            txtOutletPressure.BackColor = Color.FromKnownColor(KnownColor.ControlLightLight)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Shared by both flow boxes. It updates Cv or the valve list first, then calls
    ''' CalculateEffectiveDpv, marks the valve table as changed and calls FindDisplayedColumn.
    ''' </summary>
    Private Sub txtFlow_LostFocus(sender As Object, e As EventArgs) Handles txtFlow.LostFocus, txtFlowS2.LostFocus
        FlowChanged()
        CalculateEffectiveDpv()
        DalvirixGlobals.Current.ValveDataTableChanged = True
        FindDisplayedColumn()
    End Sub


    ''' <summary>
    ''' Enter in any listed control sends a Tab keystroke, so focus moves on and the control being
    ''' left raises its LostFocus handling.
    ''' </summary>
    Private Sub txtEnterToTab_KeyPress(sender As Object, e As KeyEventArgs) Handles txtCv.KeyDown, txtDiffPressure.KeyDown, txtFlow.KeyDown, txtCvS2.KeyDown, txtDiffPressureS2.KeyDown, txtFlowS2.KeyDown, cbxPressureUnits.KeyDown, cbxFlowUnits.KeyDown, cbxMedium.KeyDown, cbxMediumS2.KeyDown
        'txtOutletPressure is put outside of "handles" because the addition of T in outletT which has KeyPressEvent
        If e.KeyCode.Equals(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtDiffPressure_LostFocus(sender As Object, e As EventArgs) Handles txtDiffPressure.LostFocus, txtDiffPressureS2.LostFocus
        DifferentialPressureChanged()
    End Sub

    Private Sub txtOutletPressure_LostFocus(sender As Object, e As EventArgs) Handles txtOutletPressure.LostFocus
        OutletPressureChanged()
    End Sub

    Private Sub txtCv_LostFocus(sender As Object, e As EventArgs) Handles txtCv.LostFocus, txtCvS2.LostFocus
        CvChanged()
    End Sub

    ''' <summary>
    ''' Pressure-independent valves are filtered on flow in GetFlowFilter, so a flow change only
    ''' needs a refilter. Otherwise the flow feeds the Cv/Kv calculation for both circuits.
    ''' </summary>
    Private Sub FlowChanged()
        If IsPressureIndependent Then
            FilterValves()
        Else
            CalculateKvCv()
            CalculateKvCvS2()
        End If
    End Sub

    ''' <summary>
    ''' Differential pressure feeds both Cv calculations, the valve pressure clauses and the
    ''' actuator pressure clauses, so all three are refreshed. Actuators are refreshed only when
    ''' their view exists.
    ''' </summary>
    Private Sub DifferentialPressureChanged()
        CalculateKvCv()
        CalculateKvCvS2()
        FilterValves()
        If ActuatorsDataView IsNot Nothing Then
            FilterActuators()
        End If
    End Sub

    ''' <summary>
    ''' Outlet pressure feeds the Cv calculation and the steam body-size bound, so the valves are
    ''' refiltered. The actuator clauses do not use it.
    ''' </summary>
    Private Sub OutletPressureChanged()
        CalculateKvCv()
        CalculateKvCvS2()
        FilterValves()
    End Sub

    ''' <summary>
    ''' A changed Cv moves the Cv window in GetValveApplicationFilter, so the valves are refiltered
    ''' before the dependent values are refreshed.
    ''' </summary>
    Private Sub CvChanged()
        FilterValves()
        CalculateEffectiveDpv()
        FindDisplayedColumn()
    End Sub

    ''' <summary>
    ''' Detaches the TextChanged handlers of the first-circuit flow, pressure and Cv boxes and of
    ''' the outlet-pressure box. The second-circuit boxes are not detached here.
    ''' </summary>
    Private Sub RemoveTxtHandlers()
        RemoveHandler txtFlow.TextChanged, AddressOf txtFlow_TextChanged
        RemoveHandler txtDiffPressure.TextChanged, AddressOf txtDiffPressure_TextChanged
        RemoveHandler txtOutletPressure.TextChanged, AddressOf txtOutletPressure_TextChanged
        RemoveHandler txtCv.TextChanged, AddressOf txtCv_TextChanged
    End Sub

End Class
