Option Strict Off
Option Explicit On

Imports Aldenor.Controls
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Data
Imports Aldenor.Windows.Forms
Imports Aldenor.Data.Linq

Partial Public Class uctWaterAssemblyPartSelectionV3
    Inherits DalvirixPartSelector

#Region "Valve Functions"


#Region "Valve Helper Functions"


    Private Sub RecommendColumn(ByVal dgc As DataGridViewColumn, ByVal c As Color)
        ' Only cells with a non-empty value are coloured, so blank size cells never look
        ' recommended.
        For Each dgvr As DataGridViewRow In dgvValves.Rows
            Dim dgc1 As DataGridViewCell = dgvr.Cells(dgc.Name)

            If Not dgc1.Value Is Nothing Then
                If dgc1.Value.ToString <> String.Empty Then
                    dgc1.Style.BackColor = c
                End If
            End If
        Next
    End Sub

    Private Sub RecommendCellInColumn(ByVal dgc As DataGridViewColumn, ByVal intRow As Integer, ByVal c As Color)
        Dim dgc1 As DataGridViewCell = dgvValves.Rows(intRow).Cells(dgc.Name)

        ' This expects the cell to have a value. A Nothing value throws here, unlike in
        ' RecommendColumn.
        If dgc1.Value.ToString <> String.Empty Then
            dgc1.Style.BackColor = c
        End If
    End Sub

    Private Sub CenterRecommendColumn()
        If IsPressureIndependent Then
            ' For pressure-independent valves in the EU region, nothing is recentred or hidden.
            If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
                Exit Sub
            End If
        End If

        Dim current As Integer = FindCenterColumn()

        If current < 0 Then
            Exit Sub
        End If

        Dim dgcCenter As DataGridViewColumn = dgvValves.Columns(current)

        If IsPressureIndependent Then
            Dim intCount2 As Integer = 0

            ' Counting starts at the centre column, so the centre plus the next three visible
            ' columns stay shown and every later column is hidden. For example, with the centre at
            ' 10 and columns 10 to 20 visible, columns 10 to 13 stay and 14 to 20 are hidden.
            For i As Integer = current To dgvValves.Columns.Count - 1
                If intCount2 > 3 Then
                    dgvValves.Columns(i).Visible = False
                Else
                    If dgvValves.Columns(i).Visible = True Then intCount2 += 1
                End If
            Next

            intCount2 = 0

            ' This mirrors the loop above, going leftwards. It stops at index 6, so the first six
            ' columns are never hidden here. This matches the six data columns skipped when
            ' looking for a recommended cell.
            For i As Integer = current To 6 Step -1
                If intCount2 > 3 Then
                    dgvValves.Columns(i).Visible = False
                Else
                    If dgvValves.Columns(i).Visible = True Then intCount2 += 1
                End If
            Next
        End If

        Dim dgcFirst As DataGridViewColumn = dgvValves.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
        Dim dgcPrevious = dgvValves.Columns.GetPreviousColumn(dgcCenter, DataGridViewElementStates.Visible, DataGridViewElementStates.None)
        ' This scrolls so the visible column just before the centre is the first one shown,
        ' keeping one column of context on the left. It is done only when at least four columns
        ' are visible and the centre is not already first.
        If dgvValves.Columns.GetColumnCount(DataGridViewElementStates.Visible) >= 4 AndAlso Not dgcCenter.Equals(dgcFirst) AndAlso Not dgcPrevious.Equals(dgcCenter) Then
            dgvValves.FirstDisplayedScrollingColumnIndex = dgcPrevious.Index
            ' A step of 0 leaves the scroll position as it is. It only copies the offset to the
            ' effective Dpv grid and refreshes the previous and next buttons.
            IncrementDisplayedValveColumn(0)
        End If
    End Sub

    Private Function FindCenterColumn() As Integer
        Dim intCenter As Integer = -1

        If ApplicationMode = ValveApplicationMode.PressureIndependent Then
            For Each dgvr As DataGridViewRow In dgvValves.Rows
                Dim rec As Integer = FindRecommendedColumnIndex(dgvr)

                If rec > -1 Then Return rec
            Next

            Return intCenter
        Else
            Dim cLeftIndex As Integer = 0
            Dim cRightIndex As Integer = 0
            Dim strLeft As String = String.Empty
            Dim strRight As String = String.Empty

            'Find the nearest column
            Dim dvalue As Double = CvKvs

            ' Headers are read in display order and assumed to rise in value. The last visible
            ' header below CvKvs becomes the left candidate, and the first at or above it becomes
            ' the right candidate.
            For Each dgc As DataGridViewColumn In dgvValves.Columns
                'Skip hidden columns
                If dgc.Visible = False Then
                    Continue For
                End If

                If Valves.GetValueFromHeaderText(dgc.HeaderText) < dvalue Then
                    strLeft = dgc.HeaderText
                    cLeftIndex = dgc.Index
                Else
                    strRight = dgc.HeaderText
                    cRightIndex = dgc.Index
                    Exit For
                End If
            Next

            ' Index 0 is treated as "not found", so column 0 is never returned as the centre.
            If cRightIndex > 0 AndAlso cLeftIndex > 0 Then
                ' The closer of the two wins, and a tie goes to the left. For example, with CvKvs
                ' 5 and headers 4 and 6.3, the right is 1.3 away and the left is 1 away, so the
                ' left column is returned.
                If Valves.GetValueFromHeaderText(strRight) - dvalue < dvalue - Valves.GetValueFromHeaderText(strLeft) Then
                    Return cRightIndex
                Else
                    Return cLeftIndex
                End If
            ElseIf cLeftIndex > 0 Then
                Return cLeftIndex
            ElseIf cRightIndex > 0 Then
                Return cRightIndex
            Else
                Return intCenter
            End If
        End If
    End Function

#End Region 'Valve Helper Functions

#Region "Valve Events"

    Private Function FindRecommendedColumnIndex(ByVal dgvrGroup As DataGridViewRow) As Integer
        Dim dr As DataRow = CType(dgvrGroup.DataBoundItem, DataRowView).Row

        For i As Integer = 0 To dr.Table.Columns.Count - 1
            ' The first six data columns are never treated as size columns. Grid cells are looked
            ' up by the data column's name, so grid column names must equal the table column
            ' names.
            If i < 6 Then Continue For

            Dim strName As String = dr.Table.Columns(i).ColumnName
            Dim strText As String = dr(strName).ToString
            If strText = String.Empty Then Continue For
            ' A cell counts as recommended only by its LightGreen back colour. The first such
            ' non-empty cell wins.
            If dgvrGroup.Cells(strName).Style.BackColor = Color.LightGreen Then Return dgvrGroup.Cells(strName).ColumnIndex
        Next

        Return -1
    End Function

    Private Function GetPipeSizeFromColumnName(ByVal strColumnName As String) As Double
        Dim strText As String = strColumnName.Split(New String() {vbCrLf}, StringSplitOptions.None)(1).Trim
        ' The header must hold two lines split by a CR/LF pair, with the size on the second line.
        ' A header without that line break makes the index 1 throw.
        Return DalvirixCalculations.ParseSize(strText)
    End Function

    Private Sub dgvValves_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles dgvValves.Scroll
        ' Only vertical scrolling is mirrored into the group grid. Horizontal position is handled
        ' by IncrementDisplayedValveColumn.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then Exit Sub
        dgvValvesGroup.FirstDisplayedScrollingRowIndex = dgvValves.FirstDisplayedScrollingRowIndex
    End Sub

    Private Sub btnPreviousValveColumn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreviousValveColumn.Click
        If dgvValves.FirstDisplayedScrollingColumnIndex = 0 Then Exit Sub
        IncrementDisplayedValveColumn(-1)
    End Sub

    Private Sub btnNextValveColumn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNextValveColumn.Click
        If dgvValves.FirstDisplayedScrollingColumnIndex = dgvValves.Columns.Count Then Exit Sub
        IncrementDisplayedValveColumn(1)
    End Sub

    Private Sub IncrementDisplayedValveColumn(ByVal intAmount As Integer)
        Dim blnTimeToStop As Boolean = False
        Dim iColIndex As Integer = dgvValves.FirstDisplayedScrollingColumnIndex

        If iColIndex > -1 Then
            Do
                ' This steps by the given amount and skips hidden columns. Reaching index 0 or
                ' below does not scroll, and it disables the previous button instead.
                iColIndex += intAmount
            Loop While iColIndex > 0 AndAlso Not dgvValves.Columns.Item(iColIndex).Visible

            If iColIndex > 0 Then
                dgvValves.FirstDisplayedScrollingColumnIndex = iColIndex
            Else
                blnTimeToStop = True
            End If
        End If

        If dgvValvesEffectiveDpv.Enabled And Not dgvValvesEffectiveDpv.DataSource Is Nothing Then
            dgvValvesEffectiveDpv.HorizontalScrollingOffset = dgvValves.HorizontalScrollingOffset
        End If

        btnPreviousValveColumn.Enabled = dgvValves.HorizontalScrollingOffset > 0 AndAlso Not blnTimeToStop
        Dim dgvc As DataGridViewColumn = dgvValves.Columns.GetLastColumn(DataGridViewElementStates.Visible, DataGridViewElementStates.None)
        ' The next button stays enabled only while the last visible column is not on screen.
        btnNextValveColumn.Enabled = Not dgvc Is Nothing AndAlso Not dgvc.Displayed
    End Sub

    Private Sub dgvValvesGroup_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvValvesGroup.SelectionChanged
        '********************************************************************************
        'View is the basic form module procedure connected to the views selectionchanged.
        '********************************************************************************
        If dgvValvesGroup.SelectedRows.Count = 0 Then Exit Sub
        ' This clears the first selected row, so the group grid does not keep showing its
        ' selection.
        dgvValvesGroup.SelectedRows(0).Selected = False
    End Sub

    ''' <summary>
    ''' Selecting a valve in the valve grid loads the actuators for that valve.
    ''' </summary>
    Private Sub dgvValves_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvValves.SelectionChanged
        ' This runs before the ignore check, so the column buttons stay current even while
        ' selection changes are suppressed.
        IncrementDisplayedValveColumn(0)
        If IgnoreValveSelectionChanged Then Exit Sub
        LoadActuators()
    End Sub

    Public Function ValveHasPdf(ByVal strValveMfgPartNumber As String) As Boolean
        Return Valves.GetDataSheetForValve(strValveMfgPartNumber) <> String.Empty
    End Function

    Private Sub dgvValves_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvValves.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim dgvc As DataGridViewTextBoxCell = CType(dgvValves.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewTextBoxCell)

        If dgvValves.Cursor.Equals(Cursors.Hand) Then
            Dim strPdfSheet As String = Valves.GetDataSheetForValve(SelectedValveMfgPartNumber)
            If strPdfSheet <> String.Empty Then
                DalvirixGlobals.Current.ShowPdfFile(strPdfSheet)
            End If
        ElseIf Not (dgvc.Style.Font Is Nothing) Then
            If Not dgvc.Style.Font.Underline Then
                Exit Sub
            End If

            Dim dtValvesOx As DataTable = CType(Me.dgvValves.DataSource, DataTable)

            Dim slValveMfgPartNumbers As String = String.Empty
            ' The cell holds comma-separated part numbers, and the current choice is wrapped in
            ' square brackets. The brackets are stripped and single quotes doubled so each part
            ' can go into a DataTable.Select filter.
            Dim arrstrCellValue() As String = dgvc.Value.ToString.Split(","c)

            For Each strValveMfgPartNumber As String In arrstrCellValue
                If slValveMfgPartNumbers <> String.Empty Then
                    slValveMfgPartNumbers &= " OR "
                End If
                slValveMfgPartNumbers &= " MfgPartNumber = '" & strValveMfgPartNumber.Replace("[", "").Replace("]", "").Replace("'", "''") & "'"
            Next

            ' The matching rows are sorted by ValveCvRating60 before they are shown in the
            ' selection dialog.
            Dim drValves As DataRow() = Valves.ValveDataView.Table.Select(slValveMfgPartNumbers, "ValveCvRating60")

            If DalvirixGlobals.Current.Region = DalvirixRegion.EU AndAlso drValves.Length > 0 AndAlso SwDataRow.GetIntegerValue(drValves(0), "ValvePattern", 0, 0) = 8 AndAlso SwDataRow.GetIntegerValue(drValves(0), "ValveBodyStyle", 0, 0) = 19 Then

                ' For these EU valves, the dialog gets a two-column table instead: the part number
                ' and a combined "Kvs1 / Kvs2" text.
                Dim valvesAfterGroup As New DataTable
                valvesAfterGroup.Columns.Add("MfgPartNumber")
                Dim ColumnName As String = DalvirixTextTranslations.GetText("lblFlowUnitsM3h", "") 'm3/h
                Dim HeaderName As String = "Kvs1 / Kvs2 " & vbCrLf & "[" & ColumnName & "] / [" & ColumnName & "]"
                valvesAfterGroup.Columns.Add(HeaderName)


                For Each drow As DataRow In drValves
                    Dim newRow As DataRow = valvesAfterGroup.NewRow
                    newRow("MfgPartNumber") = drow("MfgPartNumber")
                    newRow(HeaderName) = SwDataRow.GetStringValue(drow, "ValveCvRating", "", "") & " / " & SwDataRow.GetStringValue(drow, "ValveCvRating60", "", "")
                    valvesAfterGroup.Rows.Add(newRow)
                Next


                ' Select("1=1") returns every row of the new table as an array, so the dialog
                ' receives the same type as before.
                drValves = valvesAfterGroup.Select("1=1")


            End If

            If DalvirixGlobals.Current.Region = DalvirixRegion.EU AndAlso drValves.Length > 0 AndAlso SwDataRow.GetIntegerValue(drValves(0), "ValveBodyStyle", 0, 0) = 17 Then

                Dim valvesAfterGroup2 As New DataTable
                valvesAfterGroup2.Columns.Add("MfgPartNumber")
                Dim HeaderName2 = DalvirixTextTranslations.GetText("lblMeasuringPorts", "") 'Messports T-Stueck or ME-AC??
                valvesAfterGroup2.Columns.Add(HeaderName2)

                For Each drow As DataRow In drValves
                    Dim newRow2 As DataRow = valvesAfterGroup2.NewRow
                    newRow2("MfgPartNumber") = drow("MfgPartNumber")
                    Dim varMfgPn As String = SwDataRow.GetStringValue(drow, "MfgPartNumber", "", "")
                    If varMfgPn.Contains("T-") Then
                        newRow2(HeaderName2) = DalvirixTextTranslations.GetText("lblYes", "")
                    Else
                        newRow2(HeaderName2) = DalvirixTextTranslations.GetText("lblNo", "")
                    End If
                    valvesAfterGroup2.Rows.Add(newRow2)
                Next

                ' The replacement tables keep MfgPartNumber, which is why the rebuild loop below
                ' can still read it.
                drValves = valvesAfterGroup2.Select("1=1")
            End If

            Dim sf As New frmValveSelection
            sf.Initialize(drValves)
            sf.ShowDialog()

            Dim strValue As String = sf.SelectedPartNumber
            If strValue <> String.Empty Then
                Dim s As String = String.Empty

                ' The list is rebuilt in the same order, with brackets moved to the chosen part.
                ' For example, "A,[B],C" with C chosen becomes "A,B,[C]".
                For Each dr1 As DataRow In drValves
                    If s <> String.Empty Then
                        s &= ","
                    End If
                    Dim s1 As String = SwDataRow.GetStringValue(dr1, "MfgPartNumber", "", "")
                    If s1 = strValue Then
                        s1 = "[" & s1 & "]"
                    End If
                    s &= s1
                Next

                dgvc.Value = s
            End If

            ' These run even when the dialog returns no part number.
            CalculateEffectiveDpv()
            LoadActuators()

        End If
    End Sub

#End Region 'Valve Events

#Region "Valve Combo Box Events"

    Private Sub ValvesApplicationDataView_Changed(ByVal sender As Object, ByVal e As EventArgs)
        For Each keyvalue As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            FilterValveActuatorDropDowns(keyvalue.Value, keyvalue.Key, True)
        Next

        FilterValveActuatorDropDowns(cbxBodySize, "ValveBodySize", True, ValveBodySizeProperty)
        FilterValveActuatorDropDowns(cbxMaxTemp, "ValveMaxTemp", True, ValveMaxTempProperty)
        FilterValveActuatorDropDowns(cbxBodyRating, "ValveBodyRatingEu", True, "ValveBodyRatingEu")
        FilterValveActuatorDropDowns(cbxBodyRatingPn, "ValveBodyRatingPnFlags", True, "ValveBodyRatingPnFlags")

        FilterValveActuatorDropDowns(cbxLeakageRate, "ValveLeakage", True, "ValveLeakage")

        FilterValveActuatorDropDowns(cbxOperatingMode, "ValveOperatingModeFlags", True, "ValveOperatingModeFlags")
    End Sub

    Private Sub FilterValveActuatorDropDowns(ByVal cbx As ComboBox, ByVal strColumName As String, ByVal boolValves As Boolean, Optional ByVal strEnumerationName As String = "")
        If strEnumerationName = String.Empty Then strEnumerationName = strColumName
        Dim dt As DataTable

        If boolValves Then
            dt = Valves.ValveApplicationDataView.ToTable(True, strColumName)
        Else
            ' This reads the whole actuator table, not the row-filtered view, so the choices come
            ' from every loaded actuator.
            dt = New System.Data.DataView(ActuatorsDataView.Table).ToTable(True, strColumName)
        End If

        FilterDropDowns(cbx, strColumName, dt, strEnumerationName, AutoSelectedComboBoxes)

        Dim sfSelected As LookUpValue = Nothing
        If strEnumerationName = String.Empty Then strEnumerationName = strColumName
        ' A previous choice is kept only if it is past index 0 and was not picked automatically.
        ' It is restored only if its value is still offered.
        If cbx.SelectedIndex > 0 AndAlso Not AutoSelectedComboBoxes.Contains(cbx.Name) Then sfSelected = CType(cbx.SelectedItem, LookUpValue)
        Dim lstValue As New System.Collections.Generic.List(Of Integer)
        Dim strValveMfgPartNumber As String = SelectedValveMfgPartNumber

        ' For these valve cases the signal ranges offered are a fixed list, not values read from
        ' the data. This relies on the valve grid having a selected cell.
        If strColumName = "ActuatorSignalRange" AndAlso CType(Valves.GetValveBodyStyleForValve(strValveMfgPartNumber), Integer) = 17 AndAlso dgvValves.SelectedCells(0).Style.BackColor = Color.Orange Then
            lstValue.Add(150)
        ElseIf strColumName = "ActuatorSignalRange" AndAlso CType(Valves.GetValveBodyStyleForValve(strValveMfgPartNumber), Integer) = 16 AndAlso Valves.GetIntegerValueForValve(strValveMfgPartNumber, "ValvePattern") = 5 Then
            lstValue.Add(150)
            lstValue.Add(160)
            lstValue.Add(200)
        Else
            For Each dr As DataRow In dt.Rows
                If dt.Columns(strColumName).DataType.Equals(GetType(String)) Then
                    Dim strValues As String = SwDataRow.GetStringValue(dr, strColumName, "", "")
                    ' String columns hold pipe-delimited lists. For example, "|150||200|" becomes
                    ' "150;200", which yields the values 150 and 200.
                    strValues = strValues.Replace("||", ";").Replace("|", "")
                    Dim arrValues() As String = strValues.Split(";"c)

                    For Each strValue As String In arrValues
                        Dim iValue As Integer = Aldenor.Types.SwInteger.Parse(strValue, -1, "")
                        ' Entries that do not parse come back as -1 and are dropped, so -1 is
                        ' never offered.
                        If iValue = -1 Then
                            Continue For
                        End If

                        If Not lstValue.Contains(iValue) Then lstValue.Add(iValue)
                    Next
                ElseIf dt.Columns(strColumName).DataType.Equals(GetType(Boolean)) Then
                    Dim i As Integer

                    If SwDataRow.GetBooleanValue(dr, strColumName, False, False) Then
                        i = 1
                    Else
                        i = 0
                    End If

                    If Not lstValue.Contains(i) Then lstValue.Add(i)
                Else
                    ' The absolute value is taken, so a negative and a positive code produce the
                    ' same entry.
                    Dim i As Integer = Math.Abs(SwDataRow.GetIntegerValue(dr, strColumName, 0, 0))
                    If Not lstValue.Contains(i) Then lstValue.Add(i)
                End If
            Next
        End If

        Dim objLut As LookUpTable = LookUpTableDictionary.FindLookUpTable(strEnumerationName)
        ' If there is no lookup table, the box is left unloaded and no selection is restored.
        If objLut Is Nothing Then Exit Sub

        Dim filteredLookUpTable = objLut.FilterByValues(lstValue)

        Try
            ' Exceptions from loading are discarded, so the selection restore below still runs.
            LoadDropDownFromLookUpTable(cbx, filteredLookUpTable)
        Catch ex As Exception
        End Try

        If Not sfSelected Is Nothing AndAlso lstValue.Contains(sfSelected.Value) Then
            cbx.SelectedValue = sfSelected.Value
        End If
    End Sub

    Private Sub btnViewValvePdf_Click(sender As Object, e As EventArgs)
        Dim strPdfSheet As String = Valves.GetDataSheetForValve(SelectedValveMfgPartNumber)
        If strPdfSheet <> String.Empty Then
            DalvirixGlobals.Current.ShowPdfFile(strPdfSheet)
        End If
    End Sub

#End Region 'Valve Combo Box Events

#End Region 'Valve Functions

#Region "Edit Schedule Functions"

    Public Overrides Sub CancelEditScheduleRow()
        btnUpdateSchedule.Enabled = False
    End Sub

    Public Overrides Sub EditScheduleRow(ByVal sRow As ScheduleRow)
        ' These are counters rather than flags, so changes made by an outer caller that also
        ' suppresses filtering stay suppressed. Every box is set first, and then one FilterValves
        ' call applies them all.
        IgnoreValveGroup += 1
        IgnoreValveFilter += 1
        Me.IgnoreCvInputChanges = True

        ClearFormFilters()

        Select Case sRow.Application
            Case ValveApplicationMode.Water
                Me.ApplicationMode = ValveApplicationMode.Water
                ' Only water flows are rounded, to two decimals.
                Me.Flow = Math.Round(DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "Flow", 0, 0), ValveApplicationMode.Water), 2)
                Me.FlowS2 = Math.Round(DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "FlowS2", 0, 0), ValveApplicationMode.Water), 2)
                Me.DifferentialPressure = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "DifferentialPressure", 0, 0))
                Me.DifferentialPressureS2 = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "DifferentialPressureS2", 0, 0))
                Me.CvKvs = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "RequiredCvKvs", 0, 0))
                Me.CvKvsS2 = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "RequiredCvKvsS2", 0, 0))

            Case ValveApplicationMode.Steam
                Me.ApplicationMode = ValveApplicationMode.Steam
                Me.Flow = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "Flow", 0, 0), ValveApplicationMode.Steam)
                Me.OutletPressure = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "OutletPressure", 0, 0))
                ' For steam, the stored InletPressure goes into the DifferentialPressure field.
                Me.DifferentialPressure = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "InletPressure", 0, 0))
                Me.CvKvs = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "RequiredCvKvs", 0, 0))

            Case ValveApplicationMode.PressureIndependent
                Me.ApplicationMode = ValveApplicationMode.PressureIndependent
                Me.Flow = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "RequiredFlow", 0, 0), ValveApplicationMode.PressureIndependent)
                Me.FlowS2 = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDataRow.GetDoubleValue(sRow.Row, "RequiredFlowS2", 0, 0), ValveApplicationMode.PressureIndependent)
        End Select

        Dim cbx As CheckBox = GetBodyStyleCheckBox(sRow.ValveRow)

        If Not cbx Is Nothing Then
            cbx.Checked = True
        End If

        For Each keyvalue As KeyValuePair(Of String, ComboBox) In ValveComboBoxes
            FilterDropDownOnRow(sRow.ValveRow, keyvalue.Key, keyvalue.Value)
        Next

        FilterDropDownOnRow(sRow.ValveRow, "ValveBodySize", cbxBodySize)
        FilterDropDownOnRow(sRow.ValveRow, "ValvePattern", cbxPattern)
        FilterDropDownOnRow(sRow.ValveRow, "ValveBodyRatingEu", cbxBodyRating)
        FilterDropDownOnRow(sRow.ValveRow, "ValveBodyRatingPnFlags", cbxBodyRatingPn)

        IgnoreValveFilter -= 1
        IgnoreValveGroup -= 1
        Me.IgnoreCvInputChanges = False
        FilterValves()
        SelectValve(sRow.ValveRow)
        ' Selecting the cell in code does not raise SelectionChanged everywhere (Mono), so the
        ' valve's actuators are loaded here.
        LoadActuators()
        ' For LA valve parts the actuator settings are not restored and the update button is not
        ' enabled here.
        If sRow.IsLaValvePart Then Exit Sub

        IgnoreActuatorFilter += 1
        FilterDropDownOnRow(sRow.ActuatorRow, cbxRunningTime.Name, cbxRunningTime)
        FilterDropDownOnRow(sRow.ActuatorRow, "ActuatorPowerSourceFlags", cbxPowerSource)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxActuatorSignalRange.Name, cbxActuatorSignalRange)
        FilterDropDownOnRow(sRow.ActuatorRow, cbxSafetyFunction.Name, cbxSafetyFunction)
        FilterDropDownOnRow(sRow.ActuatorRow, "ActuatorValveCloseOff", cbxCloseOff)
        IgnoreActuatorFilter -= 1
        FilterActuators()
        SelectActuator(sRow.ActuatorMfgPartNumber)

        btnUpdateSchedule.Enabled = True
    End Sub

#End Region 'Edit Schedule Functions

#Region "Actuator Functions"


#Region "Actuator Helper Functions"

    Public Function ActuatorHasPdf(ByVal strActuatorMfgPartNumber As String) As Boolean
        Return ActuatorPdf(strActuatorMfgPartNumber) <> String.Empty
    End Function

    Public Function ActuatorPdf(ByVal strActuatorMfgPartNumber As String) As String
        If strActuatorMfgPartNumber = String.Empty Then
            Return String.Empty
        ElseIf ActuatorsDataView Is Nothing Then
            Return String.Empty
        End If

        ' Single quotes are doubled for the Select filter, and only the first matching row is
        ' used.
        Dim dra As DataRow() = ActuatorsDataView.Table.Select("MfgPartNumber = '" & strActuatorMfgPartNumber.Replace("'", "''") & "'")

        If dra.Length = 0 Then
            Return String.Empty
        Else
            Dim dr As DataRow = dra(0)
            If dr Is Nothing Then Return String.Empty
            Return SwDataRow.GetStringValue(dr, "ActuatorDatasheet", "", "")
        End If
    End Function

    Private Sub LoadActuators()
        If SelectedActuatorMfgPartNumber <> String.Empty Then
            ' The current actuator is remembered so it can be selected again after the reload,
            ' even when the new list is empty.
            mvarPreviouslySelectedActuator = SelectedActuatorMfgPartNumber
        End If

        Dim strValveMfgPartNumber As String = SelectedValveMfgPartNumber

        If strValveMfgPartNumber = String.Empty Then
            ActuatorsDataView = Nothing
            dgvActuators.DataSource = Nothing
            Exit Sub
        End If

        Dim blnLaValvesOnly As Boolean = SwDataRow.GetBooleanValue(SelectedValveRow, "LAOnly", False, False)
        ActuatorsDataView = ActuatorTable.LoadActuatorTable(strValveMfgPartNumber, blnLaValvesOnly, Valves, IsOperatingModeDiverting)
        If ActuatorsDataView Is Nothing Then Exit Sub

        If CType(Valves.GetValveBodyStyleForValve(strValveMfgPartNumber), Integer) = 17 AndAlso dgvValves.SelectedCells(0).Style.BackColor = Color.Orange Then
            ActuatorsDataView.RowFilter = "ActuatorSignalRange LIKE '%150%'"
        End If
        ' The body style checks are 17 and 16, so at most one of these two row filters applies.
        If CType(Valves.GetValveBodyStyleForValve(strValveMfgPartNumber), Integer) = 16 AndAlso Valves.GetIntegerValueForValve(strValveMfgPartNumber, "ValvePattern") = 5 Then
            ActuatorsDataView.RowFilter = "ActuatorSignalRange LIKE '%150%' OR ActuatorSignalRange LIKE '%200%'"
        End If

        IgnoreActuatorFilter += 1

        For Each keyvalue As KeyValuePair(Of String, ComboBox) In ActuatorComboBoxes
            FilterValveActuatorDropDowns(keyvalue.Value, keyvalue.Key, False)
        Next

        FilterValveActuatorDropDowns(cbxCloseOff, ActuatorValveCloseOffProperty, False, ActuatorValveCloseOffProperty)
        FilterValveActuatorDropDowns(cbxAuxSwitch, "ActuatorAuxSwitches", False)
        FilterValveActuatorDropDowns(cbxPowerSource, "ActuatorPowerSourceFlags", False)
        FilterValveActuatorDropDowns(cbxActuatorSignalRange, "ActuatorSignalRange", False)
        FilterValveActuatorDropDowns(cbxSafetyFunction, "ActuatorFailSafePositionFlags", False)

        IgnoreActuatorFilter -= 1
        FilterActuators()

        ' The manual actuator row is added after FilterActuators has run.
        If DalvirixGlobals.Current.Region = DalvirixRegion.EU AndAlso strValveMfgPartNumber.StartsWith("A6") Then
            Dim drm As DataRow = ActuatorsDataView.Table.NewRow
            drm("ValveMfgPartNumber") = strValveMfgPartNumber
            drm("ActuatorMfgPartNumber") = DalvirixTextTranslations.GetText("lblManualActuator", "") 'Manual Actuator (Standalone)
            ActuatorsDataView.Table.Rows.Add(drm)
        End If

        ' The handler is detached while the data source changes and the previous choice is
        ' reselected, so those selection changes do not fire. It is then called once directly to
        ' set the add button.
        RemoveHandler dgvActuators.SelectionChanged, AddressOf dgvActuators_SelectionChanged
        dgvActuators.DataSource = ActuatorsDataView

        If mvarPreviouslySelectedActuator <> String.Empty Then
            SelectActuator(mvarPreviouslySelectedActuator)
        End If

        AddHandler dgvActuators.SelectionChanged, AddressOf dgvActuators_SelectionChanged
        dgvActuators_SelectionChanged(Nothing, Nothing)
    End Sub


#End Region 'Actuator Helper Functions

#Region "Actuator Events"

    Private Sub dgvActuators_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        btnAddToSchedule.Enabled = dgvActuators.SelectedRows.Count > 0
    End Sub

    Private Sub dgvActuators_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvActuators.CellFormatting
        If e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex = dgcActuatorTorqueForce.Index Then
            Dim dr As DataRow = SwDataGridView.GetDataRow(dgvActuators, e.RowIndex)
            Dim strText As String = FormatActuatorTorque(dr)
            If strText <> String.Empty Then
                e.Value = strText
                e.FormattingApplied = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Torque is shown when present, and force is used otherwise. An empty result leaves the cell's
    ''' default formatting in place.
    ''' </summary>
    Public Shared Function FormatActuatorTorque(ByVal drActuator As DataRow) As String
        If Not drActuator Is Nothing Then
            Dim strText As String = SwDataRow.GetStringValue(drActuator, "ActuatorTorque", "", "")
            If strText <> String.Empty Then Return strText
            Dim strForce As String = SwDataRow.GetStringValue(drActuator, "ActuatorForce", "", "")
            If strForce <> String.Empty Then Return strForce
        End If

        Return String.Empty
    End Function

    Private Sub dgvActuators_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvActuators.CellClick
        If e.ColumnIndex = dgcActuatorPartNumber.Index And dgvActuators.Cursor.Equals(Cursors.Hand) Then
            Dim dr As DataRow = CType(CType(Me.dgvActuators.Rows(e.RowIndex).DataBoundItem, DataRowView).Row, DataRow)
            Dim strPdfSheet As String = SwDataRow.GetStringValue(dr, "ActuatorDatasheet", "", "")
            If strPdfSheet <> String.Empty Then
                DalvirixGlobals.Current.ShowPdfFile(strPdfSheet)
            End If
        End If
    End Sub

#End Region 'Actuator Events


#End Region 'Actuator Functions

End Class
