' Builds the filter expressions that narrow a part selector's valve and actuator lists. The inputs
' are the form's combo boxes, its body-style check boxes and its flow and pressure values.
' GetValveApplicationFilter turns medium, body style, control signal, application and the Cv/Kvs
' limits derived from flow into clauses, and GetValveFilter adds the remaining valve combos on
' top. GetActuatorFilter builds the actuator clauses, and FilterActuators applies them to
' ActuatorsDataView whenever an actuator combo changes. Every clause passes through AppendFilter,
' which joins clauses with AND and normalises the decimal separator. The region decides which
' body-style, pattern and rating columns are used.
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Dalvirix.Enumerations
Imports Aldenor.Windows.Forms
Imports System.Math
Imports Newtonsoft.Json

Partial Public Class uctWaterAssemblyPartSelectionV2
    Inherits DalvirixPartSelector

#Region "Controls"
#End Region

#Region "Filter Functions"

    ''' <summary>
    ''' Gathers every valve clause that depends on the application settings rather than on the plain
    ''' valve combos, AND-joined into one expression that stays empty when nothing constrains the
    ''' list. Since all clauses are ANDed, their order changes only the text, not which rows match.
    ''' </summary>
    Private Function GetValveApplicationFilter() As String
        Dim strFilter As String = String.Empty, strBodyFilter As String, objControl As LookUpValue
        Dim dblFlow As Double, dblFlowSI As Double, dblCvKvs As Double, dblKvs As Double, dblKvsS2 As Double, dblMaxCv As Double, dblMinCv As Double, strComparitor As String, strComparitor60 As String
        Dim strCrrentCvKvsFilter As String = String.Empty, strCurrentKvsS2Filter As String = String.Empty

        ' The comparison ignores case because both the selected text and the Water/Steam labels
        ' are lowered first; any other medium leaves strFilter empty.
        If cbxMedium.SelectedItem IsNot Nothing Then
            Select Case cbxMedium.SelectedItem.ToString().ToLower()
                Case WaterText.ToLower : strFilter = "ValveMediumLiquid <> 0"
                Case SteamText.ToLower : strFilter = "ValveMediumSteam <> 0"
            End Select
        End If

        ' body style
        strBodyFilter = GetCheckedBodyFilter()
        ' True skips the decimal-separator replacement, because the AP body filter is a comma list
        ' such as "ValveBodyStyle IN (3,5)" and turning its commas into "." would break it.
        strFilter = AppendFilter(strFilter, strBodyFilter, True)

        ' signal
        If cbxControl.SelectedIndex > 0 Then
            ' Only index 1 and above restrict the signal. ActuatorSignals holds pipe-delimited
            ' codes, and wrapping the value in pipes stops code 1 from matching |10|.
            objControl = DirectCast(cbxControl.SelectedItem, LookUpValue)
            Dim strControl As String = String.Empty
            If objControl IsNot Nothing Then strControl = objControl.Value.ToString
            strFilter = AppendFilter(strFilter, "ActuatorSignals LIKE '%|" & strControl & "|%'")
        End If

        'Pressure Independent
        If cbxApplication.SelectedIndex = -1 Then
            ' With no application chosen, rows whose ValvePressureIndependent is 2 are left out;
            ' otherwise the combo value must match exactly.
            strFilter = AppendFilter(strFilter, "ValvePressureIndependent <> 2")
        Else
            strFilter = GetComboFilter(strFilter, cbxApplication, "ValvePressureIndependent")
        End If

        ' Only selections that are not pressure-independent require a positive Cv rating; the
        ' whole Cv/Kvs block below is skipped for pressure-independent ones, which are limited by
        ' the flow window further down instead.
        If Not IsPressureIndependent Then strFilter = AppendFilter(strFilter, "ValveCvRating > 0")

        dblFlow = Flow
        dblFlowSI = FlowS2M3h
        If Not IsPressureIndependent Then

            dblCvKvs = CvKvs

            dblKvs = Kvs

            dblKvsS2 = KvsS2
            ' strComparitor is the column compared with the Cv/Kvs limits, and UseCv60 switches it
            ' to ValveCvRating60; strComparitor60 always names that column for the six-way range.
            strComparitor = "ValveCvRating"
            strComparitor60 = "ValveCvRating60"
            If UseCv60 Then strComparitor = "ValveCvRating60"

            ' control valves => kvs between actuator range
            If dblCvKvs > 0 Then
                If bool6WayCcvValveTypeOnly Then
                    If dblCvKvs > 0 Then
                        ' The six-way-only case takes a band around Kvs rounded outward to one
                        ' decimal: Kvs 10 gives 10/1.7 = 5.88, floored to 5.8, and 10*1.7 = 17, so
                        ' the clause is "(ValveCvRating >= 5.8 AND ValveCvRating <= 17)".
                        dblMinCv = Floor((dblKvs / 1.7) * 10) / 10
                        dblMaxCv = Ceiling((dblKvs * 1.7) * 10) / 10
                        strCrrentCvKvsFilter = "(" & strComparitor & " >= " & dblMinCv & " AND " & strComparitor & " <= " & dblMaxCv & ")"
                        strFilter = AppendFilter(strFilter, strCrrentCvKvsFilter)
                    End If
                Else
                    ' The selector is the translated lblAbout text, and each Case compares it with
                    ' another translation; the first equal one runs. The Min upper bound is
                    ' appended directly, while the other bounds are collected in
                    ' strCrrentCvKvsFilter.
                    Select Case DalvirixTextTranslations.GetText("lblAbout", "")
                        Case DalvirixTextTranslations.GetText("lblMin", "") : strFilter = AppendFilter(strFilter, strComparitor & " <= " & dblCvKvs)
                            If ApplicationMode = ValveApplicationMode.Water AndAlso DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
                                ' Water in the AM region also gets a lower bound: flow 100 gives
                                ' 100/Sqrt(20) = 22.36, so a target of 30 yields Cv <= 30 and Cv
                                ' >= 22.36.
                                Dim dblQ20 As Double = Flow / Sqrt(20)
                                strCrrentCvKvsFilter = strComparitor & " >= " & dblQ20
                            End If
                        Case DalvirixTextTranslations.GetText("lblMax", "") : strCrrentCvKvsFilter = strComparitor & " >= " & dblCvKvs
                        ' About keeps ratings from 0.89 to 1.7 times the target, rounded outward:
                        ' a target of 10 gives Floor(89)/10 = 8.9 and Ceiling(170)/10 = 17, so 8.9
                        ' <= Cv <= 17.
                        Case DalvirixTextTranslations.GetText("lblAbout", "") : dblMinCv = Floor((dblCvKvs * 0.89) * 10) / 10
                            strCrrentCvKvsFilter = strComparitor & " >= " & dblMinCv
                            objControl = DirectCast(cbxControl.SelectedItem, LookUpValue)
                            Dim strControl As String = String.Empty
                            If objControl IsNot Nothing Then strControl = objControl.Value.ToString
                            'AM -> no upper restriction when pipe size is selected with on/off control
                            If Not (SelectedMedium = ValveMedium.Water AndAlso DalvirixGlobals.Current.Region = DalvirixRegion.AM AndAlso cbxPipeSize.SelectedIndex > 0 AndAlso cbxPipeSize.SelectedValue.ToString <> "-1" AndAlso cbxControl.SelectedIndex >= 0 AndAlso strControl = "1") Then
                                dblMaxCv = Ceiling((dblCvKvs * 1.7) * 10) / 10
                                strCrrentCvKvsFilter &= " AND " & strComparitor & " <= " & dblMaxCv
                            End If
                    End Select
                End If
            End If

            ' PICV (6-way only valve) => kvs-s2 between actuator range
            If bool6WayCcvValveTypeOnly AndAlso dblKvsS2 > 0 Then
                Dim dblKvSI As Double
                Dim dblMaxCv60 As Double
                ' The six-way ValveCvRating60 range runs from the SI flow value up to KvsS2*1.7
                ' rounded up to one decimal; KvsS2 2 gives an upper end of 3.4.
                dblKvSI = dblFlowSI
                dblMaxCv60 = Ceiling((dblKvsS2 * 1.7) * 10) / 10
                strCurrentKvsS2Filter = "(" & strComparitor60 & " >= " & dblKvSI & " AND " & strComparitor60 & " <= " & dblMaxCv60 & ")"
                strFilter = AppendFilter(strFilter, strCurrentKvsS2Filter)
            End If

            'Waterside limitation.
            If DalvirixGlobals.Current.Region = DalvirixRegion.AM AndAlso ApplicationMode = ValveApplicationMode.Water AndAlso dblFlow > 0 Then
                Dim dblPipeDia As Double
                Dim intPipeSize As Integer
                ' The limit applies unless on/off control is used while a pipe-size entry is
                ' selected; it constrains only body style 10, and every other style passes.
                If Not SelectedControl = ActuatorControl.OnOff OrElse cbxPipeSize.SelectedIndex <= -1 Then
                    ' Estimates a pipe diameter from flow: flow 100 gives Sqrt(0.4085*100/4) =
                    ' Sqrt(10.21) = 3.20, which RoundCalculatedPipeSizeDown turns into the size
                    ' cap for style-10 bodies.
                    dblPipeDia = Sqrt(0.4085 * dblFlow / 4)
                    intPipeSize = DalvirixCalculations.RoundCalculatedPipeSizeDown(dblPipeDia)
                    If strCrrentCvKvsFilter <> String.Empty Then strCrrentCvKvsFilter &= " AND "
                    strCrrentCvKvsFilter &= "(ValveBodyStyle <> 10 OR (ValveBodyStyle = 10 AND ValveBodySize <= " & intPipeSize & "))"
                End If
            End If

            ' The Cv range and the waterside clause are already AND-joined in one string, so they
            ' reach strFilter as a single appended clause.
            If strCrrentCvKvsFilter <> String.Empty Then strFilter = AppendFilter(strFilter, strCrrentCvKvsFilter)

        End If

        ' Q  => Valve SIze
        If dblFlow > 0 AndAlso IsPressureIndependent Then 'Q1 = Q/3 and Q2 = 3 * Q
            ' Pressure-independent valves must have a nominal flow inside [Q1, Q2]. Flow 30 gives
            ' 10 to 100, because Q2 is fixed at 100 below 76. Flow 90 gives 30 to 270, flow 200
            ' gives 101 to 600, and flow 800 gives 800 to 2400.
            Dim dblQ1 As Double = dblFlow / 3
            If dblFlow > 713 Then
                dblQ1 = dblFlow
            ElseIf dblFlow > 115 Then
                dblQ1 = 101
            End If
            Dim dblQ2 As Double = 3 * dblFlow
            If dblFlow < 76 Then dblQ2 = 100
            strFilter = AppendFilter(strFilter, "ValveFlow >= " & dblQ1 & " AND ValveFlow <= " & dblQ2)
        End If

        If SelectedMedium = ValveMedium.Steam And DifferentialPressure > 0 Then
            ' A stored maximum inlet pressure of 0 on the actuator or the valve counts as no
            ' limit, so those rows pass.
            strFilter = AppendFilter(strFilter, "(ActuatorValveMaxInletPressure = 0 OR ActuatorValveMaxInletPressure >= " & DifferentialPressure & ")")
            strFilter = AppendFilter(strFilter, "(ValveMaxInletPressure = 0 OR ValveMaxInletPressure >= " & DifferentialPressure & ")")
        End If

        If SelectedMedium = ValveMedium.Water AndAlso DifferentialPressure > 0 Then
            Dim dblPressure As Double = DifferentialPressure
            Dim dblPressImbalance As Double = 1
            ' Keeps valves whose liquid maximum differential pressure covers (Q/Cv)^2, evaluated
            ' per row against each row's ValveCvRating; flow 10 on a Cv 5 valve needs at least 4,
            ' and a stored 0 means no limit.
            strFilter = AppendFilter(strFilter, "(ValveMaxDiffPressureLiquid >= " & dblPressImbalance & "*(" & dblFlow & "/ValveCvRating * " & dblFlow & "/ValveCvRating) OR ValveMaxDiffPressureLiquid = 0)")
        End If

        ' The pipe size sets the upper body-size bound here and FilterOnPipeSize adds the lower
        ' one, so the body size ends up between the minimum size and the pipe size.
        strFilter = GetComboFilter(strFilter, cbxPipeSize, "ValveBodySize", "<=")
        strFilter = FilterOnPipeSize(strFilter)

        Return strFilter

    End Function

    ''' <summary>
    ''' Starts from the application filter and adds the plain valve combos. Each combo clause is
    ''' skipped when its column equals strIgnoredFilterField, so a filter can be built without one
    ''' column's constraint; that argument does not reach the application clauses.
    ''' </summary>
    Private Function GetValveFilter(Optional strIgnoredFilterField As String = "") As String
        Dim strFilter As String, strPatternFilter As String = String.Empty, strBodyRatingFilter As String = String.Empty

        strFilter = GetValveApplicationFilter()
        For Each kvpComboBox As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            If kvpComboBox.Key <> strIgnoredFilterField Then strFilter = GetComboFilter(strFilter, kvpComboBox.Value, kvpComboBox.Key)
        Next

        'Get body size Filter
        If strIgnoredFilterField <> "ValveBodySize" Then strFilter = GetComboFilter(strFilter, cbxBodySize, "ValveBodySize")

        'get max temp filter
        If strIgnoredFilterField <> "ValveMaxTemp" Then strFilter = GetComboFilter(strFilter, cbxMaxTemp, "ValveMaxTemp", ">=")

        ' AM and AP store the pattern as a pipe-delimited flag list and the body rating as a
        ' single value. Other regions store the rating as a list in ValveBodyRatingEu and the
        ' pattern as a single value, so the LIKE and equality forms swap.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM OrElse DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
            If strIgnoredFilterField <> "ValvePatternFlags" AndAlso cbxPattern.SelectedIndex <> -1 AndAlso cbxPattern.SelectedValue.ToString <> "-1" Then
                strPatternFilter = cbxPattern.SelectedValue.ToString()
                strFilter = AppendFilter(strFilter, "ValvePatternFlags LIKE '%|" & strPatternFilter & "|%'")
            End If
            If strIgnoredFilterField <> "ValveBodyRating" Then strFilter = GetComboFilter(strFilter, cbxBodyRating, "ValveBodyRating")
        Else
            If strIgnoredFilterField <> "ValveBodyRatingEu" AndAlso cbxBodyRating.SelectedIndex <> -1 AndAlso cbxBodyRating.SelectedValue.ToString <> "-1" Then
                strBodyRatingFilter = cbxBodyRating.SelectedValue.ToString()
                strFilter = AppendFilter(strFilter, "ValveBodyRatingEu LIKE '%|" & strBodyRatingFilter & "|%'")
            End If
            If strIgnoredFilterField <> "ValvePattern" Then strFilter = GetComboFilter(strFilter, cbxPattern, "ValvePattern")
        End If

        Return strFilter

    End Function

    ''' <summary>
    ''' Returns True only when exactly one body-style box is checked and its Name equals EV; no
    ''' boxes, or EV plus any other box, gives False.
    ''' </summary>
    Public Function EvOnly() As Boolean
        'If CCV is Checked VV- and EV- Valves should be shown. If EV is checked only EV-Valves should be shown.
        Dim chbBodyStylecounter As Integer
        Dim bolEvFound As Boolean
        Dim chbBodyStyleChecks As List(Of CheckBox)

        chbBodyStyleChecks = GetBodyStyleCheckBoxes()
        For Each chbBodyStyleCheckBox As CheckBox In chbBodyStyleChecks
            If chbBodyStyleCheckBox.Checked Then
                chbBodyStylecounter += 1
                If chbBodyStyleCheckBox.Name = EV Then bolEvFound = True 'VV-Case plus EV-Case
            End If
        Next

        Return chbBodyStylecounter = 1 AndAlso bolEvFound
    End Function

    ''' <summary>
    ''' Treat body style type checkboxes as a hierarchy and add up check box attributes.
    ''' For instance, all checked CCV checkboxes should be represented by a hidden check box with a value of 0.
    ''' Body style value should use checked control's value if there is only one checked box.
    ''' </summary>
    ''' <returns></returns>
    Private Function GetCheckedBodyFilter() As String
        ' AM builds the body clause from each box's Tag, while every other region, not only AP,
        ' parses the check box names.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            Return GetCheckedBodyFilterAM()
        Else
            Return GetCheckedBodyFilterAP()
        End If
    End Function

    ''' <summary>
    ''' Returns an backet enclosed sql where condition to filter the checked body style check boxes for the AP filter.
    ''' For instance, all checked CCV checkboxes should be represented by a hidden check box with a value of 0.
    ''' Body style value should use checked control's value if there is only one checked box.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>Use GetCheckedBodyFilterAM for the AM version.</remarks>
    Private Function GetCheckedBodyFilterAP() As String
        Dim strFilter As String = String.Empty
        Dim strBodyFilter As String

        For Each chbBodyStyleCheckBox As CheckBox In GetBodyStyleCheckBoxes()
            If chbBodyStyleCheckBox.Checked Then
                ' Names are expected to start with the 12-character "optBodystyle", so
                ' optBodystyle3 yields "3"; the remainder goes into the IN list unquoted and must
                ' be numeric.
                strBodyFilter = chbBodyStyleCheckBox.Name.Substring(12) 'Cut after "optBodystyle"
                strFilter &= "," & strBodyFilter
            End If
        Next

        If strFilter = String.Empty Then
            Return String.Empty
        Else
            ' Substring(1) drops the leading comma: boxes 3 and 5 checked build ",3,5" and return
            ' "ValveBodyStyle IN (3,5) ".
            Return "ValveBodyStyle IN (" & strFilter.Substring(1) & ") "
        End If
    End Function


    ''' <summary>
    ''' Returns an backet enclosed sql where condition to filter the checked body style check boxes for the AM version.
    ''' For instance, all checked CCV checkboxes should be represented by a hidden check box with a value of 0.
    ''' Body style value should use checked control's value if there is only one checked box.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>Use GetCheckedBodyFilterAP for the AP version.</remarks>
    Private Function GetCheckedBodyFilterAM() As String
        Dim strFilter As String = String.Empty
        Dim strBodyFilter As String = String.Empty

        For Each chbBodyStyleCheckBox As CheckBox In GetBodyStyleCheckBoxes()
            If chbBodyStyleCheckBox.Checked Then
                Dim objItem As ValvePreselectionItem
                ' Each checked box must carry a ValvePreselectionItem in Tag; DirectCast throws on
                ' any other type, and a Nothing Tag fails at AltStyle.
                objItem = DirectCast(chbBodyStyleCheckBox.Tag, ValvePreselectionItem)
                If objItem.AltStyle <> ValveBodyStyle.Unknown Then
                    strBodyFilter = "(ValveBodyStyle = " & CInt(objItem.Style).ToString & " OR ValveBodyStyle = " & CInt(objItem.AltStyle).ToString & ")"
                Else
                    strBodyFilter = "ValveBodyStyle = " & CInt(objItem.Style).ToString
                End If

                ' CCV items are split by their first pattern: a six-way entry matches only six-way
                ' valves and any other entry excludes them, so the same style can appear twice
                ' with different pattern clauses. Patterns must hold at least one entry.
                If objItem.Style = ValveBodyStyle.CCV Then
                    If objItem.Patterns(0) = ValvePattern.SixWay Then
                        strBodyFilter = "(" & strBodyFilter & " AND ValvePattern = " & CInt(ValvePattern.SixWay).ToString & ")"
                    Else
                        strBodyFilter = "(" & strBodyFilter & " AND ValvePattern <> " & CInt(ValvePattern.SixWay).ToString & ")"
                    End If
                End If

                ' Checked items are ORed and the whole group is bracketed on return, keeping the
                ' ORs grouped when ANDed with other clauses; style 2 plus a six-way CCV item gives
                ' "(ValveBodyStyle = 2 OR (... AND ValvePattern = ...)) ".
                If strFilter <> String.Empty Then strFilter &= " OR "

                strFilter &= strBodyFilter

            End If
        Next

        If strFilter = String.Empty Then
            Return String.Empty
        Else
            Return "(" & strFilter & ") "
        End If
    End Function

    ''' <summary>
    ''' TableLayoutPanel "Inner Flow Panel" holds the BodyStyleSpecific ckBoxes
    ''' </summary>
    ''' <returns></returns>
    Private Function GetBodyStyleCheckBoxes() As List(Of CheckBox)
        Dim checkBoxes As List(Of CheckBox) = New List(Of CheckBox)

        ' Looks only one level into TableLayoutPanels that sit directly inside grpValveTypesX, so
        ' check boxes placed anywhere else are not returned; the order follows the Controls
        ' collections.
        For Each FlowPanel As Control In grpValveTypesX.Controls
            If TypeOf FlowPanel Is TableLayoutPanel Then
                For Each chkBox As Control In FlowPanel.Controls
                    If TypeOf chkBox Is CheckBox Then
                        Dim check As CheckBox = DirectCast(chkBox, CheckBox)
                        checkBoxes.Add(check)
                    End If
                Next
            End If
        Next

        Return checkBoxes
    End Function

    Private Function FilterOnPipeSize(strFilter As String) As String
        ' Without a pipe size the filter comes back unchanged; otherwise FindMinimumPipeSize gives
        ' the smallest allowed body size, and -1 means there is no lower bound.
        If cbxPipeSize.SelectedIndex < 0 OrElse cbxPipeSize.SelectedValue.ToString = "-1" Then Return strFilter 'No pipe size 

        Dim intPipeSize As Integer = CInt(cbxPipeSize.SelectedValue)
        Dim intMinimumPipeSize As Integer = DalvirixCalculations.FindMinimumPipeSize(intPipeSize, DalvirixGlobals.Current.Region)
        If intMinimumPipeSize = -1 Then Return strFilter 'No smaller pipe size

        Return AppendFilter(strFilter, "ValveBodySize >= " & intMinimumPipeSize)
    End Function

    ''' <summary>
    ''' strFilter is ByRef and gets " AND " appended in place before the return value is built, so
    ''' the result must be assigned back to the same variable, as every caller here does. An empty
    ''' clause changes nothing, and each added clause ends with a space.
    ''' </summary>
    Private Function AppendFilter(ByRef strFilter As String, strClause As String, Optional boolIgnoreDecimalSeperator As Boolean = False) As String
        If strClause = String.Empty Then Return strFilter
        If strFilter <> String.Empty Then strFilter &= " AND "
        If boolIgnoreDecimalSeperator Then
            Return strFilter & strClause & " "
        Else
            ' Doubles joined with & are formatted in the current culture. The separator held by
            ' SwCulture is replaced by "." in the clause, so 8,9 becomes 8.9 when that separator
            ' is a comma.
            Return strFilter & strClause.Replace(Globalization.SwCulture.DecimalSeperator, ".") & " "
        End If
    End Function

    Private Function GetComboFilter(strFilter As String, cbx As ComboBox, strColumnName As String, Optional strComparison As String = "=") As String
        ' Index -1 or value "-1" means no choice. The value is inserted unquoted, so cbxPipeSize
        ' at 50 with "<=" gives "ValveBodySize <= 50".
        If cbx.SelectedIndex = -1 OrElse cbx.SelectedValue.ToString() = "-1" Then Return strFilter
        Return AppendFilter(strFilter, strColumnName & " " & strComparison & " " & cbx.SelectedValue.ToString())
    End Function

    'new actuator filters
    Private Sub cbxActuators_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Refilters first, then removes the changed combo's name from AutoSelectedComboBoxes so it
        ' is no longer listed there.
        FilterActuators()
        Dim objCombo As ComboBox = DirectCast(sender, ComboBox)
        If AutoSelectedComboBoxes.Contains(objCombo.Name) Then AutoSelectedComboBoxes.Remove(objCombo.Name)
    End Sub

    ''' <summary>
    ''' Mirrors GetValveFilter for actuators: each clause is skipped when its column equals
    ''' strIgnoredFilterField, and any unset combo adds nothing.
    ''' </summary>
    Private Function GetActuatorFilter(Optional strIgnoredFilterField As String = "") As String
        Dim strFilter As String, strActuatorSignalFilter As String, strActuatorSignalRangeFilter As String
        Dim strDamperPreselectFilter As String, strFailPositionFilter As String, strPowerSourceFilter As String
        Dim objControl As LookUpValue

        strFilter = String.Empty

        For Each kvpComboBox As KeyValuePair(Of String, ComboBox) In ActuatorComboBoxes
            If strIgnoredFilterField <> kvpComboBox.Key Then strFilter = GetComboFilter(strFilter, kvpComboBox.Value, kvpComboBox.Key)
        Next

        'add actuator combos in GetActuatorFilter (sender and application handled seperately for now):
        '"close off"
        If strIgnoredFilterField <> "ActuatorValveCloseOff" Then strFilter = GetComboFilter(strFilter, cbxCloseOff, "ActuatorValveCloseOff")

        'filer aux switch
        If strIgnoredFilterField <> "ActuatorAuxSwitches" Then
            ' Aux switch value 2 also matches a stored value of 3; every other value needs an
            ' exact match.
            If cbxAuxSwitch.SelectedIndex >= 0 AndAlso cbxAuxSwitch.SelectedValue.ToString = "2" Then 'Filter --> Both Separate and ButtonPanel contain True
                strFilter = AppendFilter(strFilter, "(ActuatorAuxSwitches = 2 OR ActuatorAuxSwitches = 3)")
            Else
                strFilter = GetComboFilter(strFilter, cbxAuxSwitch, "ActuatorAuxSwitches")
            End If
        End If

        'filter control
        If strIgnoredFilterField <> "ActuatorSignal" Then
            ' Unlike the valve filter, which searches the ActuatorSignals list, this clause
            ' requires the selected control value to equal ActuatorSignal exactly.
            objControl = DirectCast(cbxControl.SelectedItem, LookUpValue)
            If Not objControl Is Nothing Then
                strActuatorSignalFilter = objControl.Value.ToString
                If cbxControl.SelectedIndex >= 0 AndAlso strActuatorSignalFilter <> "-1" Then
                    strFilter = AppendFilter(strFilter, "(ActuatorSignal =" & strActuatorSignalFilter & ")")
                End If
            End If
        End If

        'filter power supply
        If strIgnoredFilterField <> "ActuatorPowerSourceFlags" Then
            If cbxPowerSource.SelectedIndex >= 0 AndAlso cbxPowerSource.SelectedValue.ToString <> "-1" Then
                strPowerSourceFilter = cbxPowerSource.SelectedValue.ToString

                If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
                    ' AM builds the power-source clause through GetActuatorPowerSourceFlagsFilter,
                    ' while other regions search the pipe-delimited flag list.
                    strFilter = AppendFilter(strFilter, GetActuatorPowerSourceFlagsFilter(strPowerSourceFilter))
                Else
                    strFilter = AppendFilter(strFilter, "ActuatorPowerSourceFlags LIKE '%|" & strPowerSourceFilter & "|%'")
                End If
            End If
        End If

        'filter signal (current, voltage)
        If strIgnoredFilterField <> "ActuatorSignalRange" Then
            If cbxActuatorSignalRange.SelectedIndex >= 0 AndAlso cbxActuatorSignalRange.SelectedValue.ToString <> "-1" Then
                strActuatorSignalRangeFilter = cbxActuatorSignalRange.SelectedValue.ToString
                strFilter = AppendFilter(strFilter, GetActuatorControlSignalFilter(strActuatorSignalRangeFilter))
            End If
        End If

        'filter safety
        If strIgnoredFilterField <> "ActuatorDamperPreselect" Then
            If cbxSafetyFunction.SelectedIndex >= 0 AndAlso cbxSafetyFunction.SelectedValue.ToString <> "-1" Then
                strDamperPreselectFilter = cbxSafetyFunction.SelectedValue.ToString
                strFilter = GetComboFilter(strFilter, cbxSafetyFunction, "ActuatorDamperPreselect")
            End If
        End If

        'filter fail position
        If strIgnoredFilterField <> "ActuatorFailPosition" Then
            If cbxFailPosition.SelectedIndex >= 0 AndAlso cbxFailPosition.SelectedValue.ToString <> "-1" Then
                strFailPositionFilter = cbxFailPosition.SelectedValue.ToString
                strFilter = GetComboFilter(strFilter, cbxFailPosition, "ActuatorFailPosition")
            End If
        End If

        'Steam max inlet pressure
        If ApplicationMode = ValveApplicationMode.Steam And DifferentialPressure > 0 Then strFilter = AppendFilter(strFilter, "(MaxInletPressure = 0 OR MaxInletPressure >= " & DifferentialPressure & ")")

        Return strFilter

    End Function

    Private Sub FilterActuators()

        ' IgnoreActuatorFilter works as a re-entry counter: any call made while it is above zero,
        ' including a nested one during the row filter or drop-down update below, exits here.
        If Me.ActuatorsDataView Is Nothing OrElse Me.IgnoreActuatorFilter <> 0 Then Exit Sub

        Me.IgnoreActuatorFilter += 1

        ' Count is read before the new filter is applied, so the warning below fires only when the
        ' list was already empty and still is, not when it first becomes empty.
        Dim boolActuatorsShown As Boolean = ActuatorsDataView.Count <> 0
        ActuatorsDataView.RowFilter = Me.GetActuatorFilter("")
        Me.FilterActuatorDropDowns()

        Me.IgnoreActuatorFilter -= 1

        'Show warning message if no actuators are shown and none were shown before
        If Me.ActuatorsDataView.Count = 0 AndAlso Not boolActuatorsShown Then
            SwMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errNoActuatorsForSelection", ""))
        End If
    End Sub


#End Region

End Class
