' Handles the sizing inputs, actuator drop-down filtering and valve grid display for the water
' valve selector. Edits in the flow, differential pressure and Cv boxes go through a one-second
' timer in CvInputChanged, and the Tick handler runs the matching *Changed routine once typing
' stops; losing focus runs that routine at once. Those routines recompute the flow coefficient,
' refilter the valves and actuators, and refresh the grid. LoadValveGroups merges the group
' columns from Valves.GetValvesByGroup into dgvValves, CalculateEffectiveDpv rewrites the headers,
' and the column highlight and scrolling go through a WaterValveGrid built fresh over the same
' controls on each call. The Ignore* flags and counters stop these steps from re-entering each
' other.
Imports Aldenor.Winforms,
       Aldenor.Globals,
       Aldenor.Conversion,
       Aldenor.Data,
       Aldenor.Calculations,
       Aldenor.Types,
       Aldenor.Data.Globals,
       Aldenor.Conversion.Globals,
       Aldenor.Localization.Translations,
       Aldenor.Settings,
       System.Reflection,
       Aldenor.Winforms.Controls,
       System.Drawing,
       System.IO,
       System.Text.RegularExpressions,
       System.ComponentModel

Partial Public Class uctWaterAssemblyPartSelectionV2
    Inherits DalvirixPartSelector

#Region "Functions - Actuators"

    ''' <summary>
    ''' Each drop-down is narrowed against ActuatorsDataView.Table through GetActuatorFilter, and
    ''' the optional condition list adds extra limits for that box only. SelectedValveRow is indexed
    ''' without a null check, so a valve row must already be selected when this runs.
    ''' </summary>
    Private Sub FilterActuatorDropDowns()
        'NOTES/////////////////////////////////////////////////
        'This function is used by several methods in the same manner as FilterValveDropDowns, which means it sets
        'the various actuator dropdown boxes DataSource properties to a value filtered on the datatable which
        'the actuator box is currently bound to.
        Dim dtSource As DataTable = ActuatorsDataView.Table
        'Filter Power Source by actuator control type and signal type.
        Dim filter As New DalvirixComboBoxIfContainsList()
        ' These two conditions apply only to the power source box, because filter is replaced with
        ' a new list before the next box that takes conditions.
        filter.Add(New DalvirixComboBoxIfContains(4, {3, 5}))
        filter.Add(New DalvirixComboBoxIfContains(7, {1, 3, 5}))
        DalvirixComboBox.FilterDropDownTableOnDataTable("ActuatorPowerSourceFlags", cbxPowerSource, dtSource, AddressOf GetActuatorFilter, filter, Me, "")

        ' The aux switch box is filtered only in the AM region; in other regions this method
        ' leaves it as it is.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            filter = New DalvirixComboBoxIfContainsList()
            filter.Add(New DalvirixComboBoxIfContains(3, {2}))
            DalvirixComboBox.FilterDropDownTableOnDataTable(cbxAuxSwitch, dtSource, AddressOf GetActuatorFilter, filter, Me)
        End If

        'Filter based on the selected valve's ValvePressureIndependent attribute and Part number for PICCV since configuration shows Flow Rate irrespective of ValvePressureIndependent values
        filter = New DalvirixComboBoxIfContainsList()
        ' The wider signal range list is used when ValvePressureIndependent is anything but "2",
        ' or when the part number or description contains "piccv" in any letter case. For example,
        ' a valve with value "2" and the description "PICCV-20" still gets the four-value list.
        If Not SelectedValveRow("ValvePressureIndependent").ToString() = "2" OrElse (SelectedValveRow("MfgPartNumber").ToString().ToLower().Contains("piccv")) OrElse (SelectedValveRow("ValveDescription").ToString().ToLower().Contains("piccv")) Then
            filter.Add(New DalvirixComboBoxIfContains(7, {4, 5, 6, 7}))
        Else
            filter.Add(New DalvirixComboBoxIfContains(7, {4, 7}))
        End If
        ' Passing Nothing in the calls below means only GetActuatorFilter narrows those boxes.
        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxActuatorSignalRange, dtSource, AddressOf GetActuatorFilter, filter, Me)

        ' The NEMA rating box is filtered only in the AM region.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then DalvirixComboBox.FilterDropDownTableOnDataTable(cbxNemaRating, dtSource, AddressOf GetActuatorFilter, Nothing, Me)
        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxSafetyFunction, dtSource, AddressOf GetActuatorFilter, Nothing, Me)

        'Close off values come from this table, 0=NC and 1=NO
        DalvirixComboBox.FilterDropDownTableOnDataTable(ActuatorValveCloseOffProperty, cbxCloseOff, dtSource, AddressOf GetActuatorFilter, Nothing, Me, "ActuatorValveCloseOff")

        DalvirixComboBox.FilterDropDownTableOnDataTable(cbxFailPosition, dtSource, AddressOf GetActuatorFilter, Nothing, Me)
    End Sub

#End Region

    ''' <summary>
    ''' Gets the coefficient from Flow and DifferentialPressure through DalvirixCalculations and
    ''' writes it with two decimals only when it differs from the parsed current text. Writing txtCv
    ''' raises txtCv_TextChanged, which queues a "Cv" change through the debounce timer unless
    ''' IgnoreCvInputChanges is set.
    ''' </summary>
    Private Sub CalculateKvCv()
        Dim oldCv As Double = SwDouble.Parse(txtCv.Text, 0)

        Dim newCv As Double = DalvirixCalculations.CalculateKvCv(ApplicationMode, Flow, DifferentialPressure, 0, SelectedControl)
        If oldCv = newCv Then Return
        txtCv.Text = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(newCv).ToString("F2")
    End Sub

    ''' <summary>
    ''' Same as CalculateKvCv, but uses the second set of inputs (FlowS2, DifferentialPressureS2)
    ''' and writes to txtCvS2.
    ''' </summary>
    Private Sub CalculateKvCvS2()
        Dim oldCv As Double = SwDouble.Parse(txtCvS2.Text, 0)

        Dim newCv As Double = DalvirixCalculations.CalculateKvCv(ApplicationMode, FlowS2, DifferentialPressureS2, 0, SelectedControl)
        If oldCv = newCv Then Return
        txtCvS2.Text = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForDisplay(newCv).ToString("F2")

    End Sub

    ''' <summary>
    ''' Losing focus runs the flow path at once instead of waiting for the timer. The primary and S2
    ''' boxes share this handler, so the same routine runs for either box.
    ''' </summary>
    Private Sub txtFlow_LostFocus(sender As Object, e As EventArgs) Handles txtFlow.LostFocus, txtFlowS2.LostFocus
        FlowChanged()
    End Sub

    Private Sub txtDiffPressure_LostFocus(sender As Object, e As EventArgs) Handles txtDiffPressure.LostFocus, txtDiffPressureS2.LostFocus
        DifferentialPressureChanged()
    End Sub

    Private Sub txtOutletPressure_LostFocus(sender As Object, e As EventArgs)
        OutletPressureChanged()
    End Sub

    Private Sub txtCv_LostFocus(sender As Object, e As EventArgs) Handles txtCv.LostFocus, txtCvS2.LostFocus
        CvChanged()
    End Sub

    ''' <summary>
    ''' Pressure independent valves are chosen by flow, so only the valve list is refiltered.
    ''' Otherwise flow feeds the coefficient, so both Cv values are recomputed, and the list is
    ''' refiltered only in the butterfly-only AM case.
    ''' </summary>
    Private Sub FlowChanged()
        If IsPressureIndependent Then
            FilterValves()
            If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            End If
        Else
            CalculateKvCv()
            CalculateKvCvS2()

            If IsButterflyValveTypeOnlyAm Then FilterValves()
        End If
    End Sub


    ''' <summary>
    ''' A pressure change moves both coefficients and the valve list. The null check skips actuator
    ''' filtering until an actuator view exists.
    ''' </summary>
    Private Sub DifferentialPressureChanged()
        CalculateKvCv()
        CalculateKvCvS2()

        FilterValves()

        'Filter Actuators
        If ActuatorsDataView IsNot Nothing Then
            FilterActuators()
        End If
    End Sub

    ''' <summary>
    ''' Only the primary coefficient is recomputed here.
    ''' </summary>
    Private Sub OutletPressureChanged()
        CalculateKvCv()

        FilterValves()
    End Sub

    ''' <summary>
    ''' FilterValves runs first so that the effective pressure headers and the column search both
    ''' work on the refiltered valve set.
    ''' </summary>
    Private Sub CvChanged()
        'Filter valve list.  Reset columns.
        FilterValves()

        CalculateEffectiveDpv()

        'Find the column which passes the Cv test.
        FindDisplayedColumn()
    End Sub

    'Disable all the text field events so that when mulitiple fields are being changed we don't sequentially filter each step.
    Private Sub RemoveTxtHandlers()
        ' Only the three primary boxes are detached; the S2 boxes keep raising their TextChanged
        ' events.
        RemoveHandler txtFlow.TextChanged, AddressOf txtFlow_TextChanged
        RemoveHandler txtDiffPressure.TextChanged, AddressOf txtDiffPressure_TextChanged
        RemoveHandler txtCv.TextChanged, AddressOf txtCv_TextChanged
    End Sub

    ''' <summary>
    ''' Must be paired with RemoveTxtHandlers. Calling it without a prior removal attaches a second
    ''' subscription, so each keystroke would call CvInputChanged twice.
    ''' </summary>
    Private Sub AddTxtHandlers()
        AddHandler txtFlow.TextChanged, AddressOf txtFlow_TextChanged
        AddHandler txtDiffPressure.TextChanged, AddressOf txtDiffPressure_TextChanged
        AddHandler txtCv.TextChanged, AddressOf txtCv_TextChanged
    End Sub

    Private Sub txtFlow_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles txtFlow.TextChanged, txtFlowS2.TextChanged
        CvInputChanged("Flow")
    End Sub

    Private Sub txtDiffPressure_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles txtDiffPressure.TextChanged, txtDiffPressureS2.TextChanged
        CvInputChanged("DifferentialPressure")
    End Sub

    Private Sub txtOutletPressure_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs)
        CvInputChanged("OutletPressure")
    End Sub

    Private Sub txtCv_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles txtCv.TextChanged, txtCvS2.TextChanged
        CvInputChanged("Cv")
    End Sub

    ''' <summary>
    ''' Debounces typing. The timer is created on first use with a 1000 ms interval, and its Tick
    ''' handler is attached only that once. Example: keystrokes at 0 ms and 400 ms. The first starts
    ''' the timer and the second sets mvarCvInputChanged. The tick at 1000 ms clears the flag, and
    ''' the tick at 2000 ms finds it clear and dispatches. So the work runs one to two seconds after
    ''' the last keystroke.
    ''' </summary>
    Private Sub CvInputChanged(ByVal strType As String)
        If IgnoreCvInputChanges Then Return
        If mvarCvInputChangedTimer Is Nothing Then
            mvarCvInputChangedTimer = New Timer
            mvarCvInputChangedTimer.Interval = 1000

            AddHandler mvarCvInputChangedTimer.Tick, AddressOf CvInputChangedTimer_Tick
        End If

        ' Only the latest kind is kept. Typing in Flow and then Cv within one window runs
        ' CvChanged alone.
        mvarCvInputChangedType = strType

        ' The interval is not reset while the timer runs. Instead the flag makes the next tick be
        ' skipped.
        If mvarCvInputChangedTimer.Enabled = True Then
            'We're already counting.  Restart the count.
            mvarCvInputChanged = True
        Else
            mvarCvInputChangedTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' A tick that finds the flag set only clears it. A tick that finds it clear stops the timer
    ''' and then runs the queued change.
    ''' </summary>
    Private Sub CvInputChangedTimer_Tick(ByVal sender As System.Object, ByVal e As EventArgs)
        If mvarCvInputChanged Then
            mvarCvInputChanged = False
        Else
            mvarCvInputChangedTimer.Stop()
            ' The flag is checked again at dispatch time. If it was set after the edit was queued,
            ' the pending change is dropped, since the timer is already stopped.
            If IgnoreCvInputChanges Then Return

            ' An unrecognised kind does nothing.
            Select Case mvarCvInputChangedType
                Case "Flow"
                    FlowChanged()
                Case "DifferentialPressure"
                    DifferentialPressureChanged()
                Case "OutletPressure"
                    OutletPressureChanged()
                Case "Cv"
                    CvChanged()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The calculations form is kept in CalculationsForm and reused on later clicks, and Initialize
    ''' runs only when it is created. Setting txtFlow also queues a debounced flow change, while the
    ''' coefficient is recomputed at once, whether or not the dialog returned OK.
    ''' </summary>
    Private Sub btnCalcFlow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcFlow2.Click
        If CalculationsForm Is Nothing Then
            CalculationsForm = New frmCalculations()
            CalculationsForm.Initialize(DalvirixGlobals.Current.Region)
        End If
        If CalculationsForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtFlow.Text = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(CalculationsForm.Flow, ApplicationMode).ToString("0.00")
        End If
        CalculateKvCv()
    End Sub

    ''' <summary>
    ''' Same as btnCalcFlow_Click, but writes txtFlowS2 and recomputes only the second coefficient.
    ''' </summary>
    Private Sub btnCalcFlowS2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcFlowS2.Click
        If CalculationsForm Is Nothing Then
            CalculationsForm = New frmCalculations()
            CalculationsForm.Initialize(DalvirixGlobals.Current.Region)
        End If
        If CalculationsForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtFlowS2.Text = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(CalculationsForm.Flow, ApplicationMode).ToString("0.00")
        End If
        CalculateKvCvS2()
    End Sub

    ''' <summary>
    ''' A new dialog is created on each click and seeded with the current DifferentialPressure.
    ''' ConvertedPsi is stored only on OK, but the coefficient is recomputed either way.
    ''' </summary>
    Private Sub btnCalcDifferentialPressure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcDifferentialPressure.Click
        Dim frmCalc As New frmCalcDifferentialPressure
        frmCalc.Initialize(DifferentialPressure)
        If frmCalc.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            DifferentialPressure = frmCalc.ConvertedPsi
        End If
        CalculateKvCv()
    End Sub

    ''' <summary>
    ''' Stores the result only in DifferentialPressureS2 and recomputes only the second coefficient.
    ''' </summary>
    Private Sub btnCalcDifferentialPressureS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcDifferentialPressureS2.Click
        Dim frmCalc As New frmCalcDifferentialPressure
        frmCalc.Initialize(DifferentialPressure)
        If frmCalc.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            DifferentialPressureS2 = frmCalc.ConvertedPsi
        End If
        CalculateKvCvS2()
    End Sub

    ''' <summary>
    ''' Overwrites ValveCvRating in the rows of the valve table with the AdjustedCv from
    ''' ValveCvAdjustment, matched by part number and pipe size. dvCvAdj is a view over that same
    ''' table, so the writes land in the table the grid uses.
    ''' </summary>
    Private Sub AdjustValveCvs()
        If Valves Is Nothing Then Return
        Dim dvCvAdj As New DataView(Valves.ValveDataView.Table)
        dvCvAdj.RowFilter = "ValveBodyStyle IN (2,7,12)" 'Single and Top attached modulating and onoff control valves

        Dim SqlCmd As String = "SELECT * FROM ValveCvAdjustment"
        Dim strErr As String = String.Empty
        Dim dtbl As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(SqlCmd, "ValveCvAdjustments", strErr)
        ' Any query error returns before a row is touched, leaving every rating as it was.
        If strErr <> String.Empty Then Exit Sub

        Dim selPipeSize As Integer = -1
        ' A selected pipe size is used only when there is a real selection (value not "-1") and
        ' the mode is not steam. Otherwise each row is matched on its own ValveBodySize.
        If cbxPipeSize.SelectedIndex >= 0 AndAlso cbxPipeSize.SelectedValue.ToString <> "-1" AndAlso Not ApplicationMode = ValveApplicationMode.Steam Then
            selPipeSize = CInt(cbxPipeSize.SelectedValue)
        End If

        For Each dvRow As DataRowView In dvCvAdj
            Dim row As DataRow = dvRow.Row
            Dim strMfgPartNumber As String = row.GetStringValue("MfgPartNumber", "", "")
            Dim pipeSize As Integer = 0
            If selPipeSize = -1 Then
                pipeSize = row.GetIntegerValue("ValveBodySize", 0, 0)
            Else
                pipeSize = selPipeSize
            End If

            ' Single quotes are doubled for the filter expression, so a part number such as AB'1
            ' is matched as 'AB''1'. Only the first match is used, and with no match the rating
            ' stays as it was.
            Dim cvadj() As DataRow = dtbl.Select("ValveMfgPartNumber = '" & strMfgPartNumber.Replace("'", "''") & "' AND PipeSize = " & pipeSize)
            If cvadj.Length = 0 Then
            Else
                row("ValveCvRating") = cvadj(0).Item("AdjustedCv")
            End If
        Next
    End Sub


#Region "Functions - Display"

    ''' <summary>
    ''' Only header clicks sort (RowIndex is -1 there). Both grids are sorted on the same column
    ''' index, so their rows stay side by side; this needs both grids to have that column index.
    ''' </summary>
    Private Sub dgvValvesGroup_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvValvesGroup.CellClick
        If e.RowIndex >= 0 Then Exit Sub

        'Toggle the sort direction depending on whether or not we have an existing value.
        Dim direction As ListSortDirection = ListSortDirection.Ascending
        ' AndAlso reads SortedColumn only when the grid is sorted ascending. A second click on the
        ' same column flips to descending; every other click sorts ascending.
        If dgvValvesGroup.SortOrder = System.Windows.Forms.SortOrder.Ascending AndAlso dgvValvesGroup.SortedColumn.Index = e.ColumnIndex Then direction = ListSortDirection.Descending

        'Sort the table.
        dgvValvesGroup.Sort(dgvValvesGroup.Columns(e.ColumnIndex), direction)
        dgvValves.Sort(dgvValves.Columns(e.ColumnIndex), direction)
    End Sub

    ''' <summary>
    ''' Any value containing a comma is shown as a link cell. The cell shows the bracketed text when
    ''' the helper finds some; otherwise it shows "VIC/HD", "HD/HDU" or the table's select prompt.
    ''' </summary>
    Private Sub dgvValves_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvValves.CellFormatting

        'look for "[" and "]" in the string, substitute with button
        'Filter Button
        If e.RowIndex < 0 Then Exit Sub

        ' The cast expects every dgvValves column to hold text box cells, which
        ' CreateValveGroupColumn provides for the columns it adds.
        Dim oCell As DataGridViewTextBoxCell = dgvValves.Rows(e.RowIndex).Cells(e.ColumnIndex)
        Dim bSetImage As Boolean = False

        If (Not e.Value Is Nothing AndAlso e.Value.ToString().Contains(",")) Then
            Dim str As String = SwString.StrFindInsideDelimiters(e.Value.ToString(), "[", "]")
            If (str = String.Empty) Then
                ' "VIC" is tested before "HDU", so a value containing both shows "VIC/HD".
                If (e.Value.ToString().Contains("VIC")) Then
                    e.Value = "VIC/HD"
                ElseIf (e.Value.ToString().Contains("HDU")) Then
                    e.Value = "HD/HDU"
                Else
                    e.Value = DalvirixTable.SelectText
                End If
            Else
                e.Value = str
            End If
            bSetImage = True
        End If

        Dim dtable As DataTable = CType(dgvValves.DataSource, DataTable)
        If (Not e.Value Is Nothing AndAlso bSetImage = True) Then DalvirixDataGridView.FormatLinkCell(oCell)
    End Sub


    Private Sub ValveDataView_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadValveGroups()
    End Sub

    ''' <summary>
    ''' Loads the valve options.
    ''' Set base valve columns to be Visible if they are groups by
    ''' Add additional ValveGroups as applicable for recommended Valves.
    ''' </summary>
    Private Sub LoadValveGroups()
        ' A nonzero IgnoreValveGroup skips the whole rebuild.
        If IgnoreValveGroup <> 0 Then Return

        Debug.WriteLine(DateTime.Now.ToLongTimeString() & ": Load Valve Groups")

        dgvValvesGroup.SuspendLayout()

        Dim valveGroups As DataTable = Valves.GetValvesByGroup(DalvirixGlobals.Current.Region, True, IsPressureIndependent, ValveBodySizeProperty, UseCv60)
        ' The group grid gets a separate copy of the table, so it and dgvValves are bound to
        ' different DataTable objects.
        Dim valveGroupList As DataTable = (New DataView(valveGroups)).ToTable()

        ' Both grids are unbound before their columns are changed, and rebound after.
        dgvValvesGroup.DataSource = Nothing
        dgvValves.DataSource = Nothing

        ' Group columns before index 6 and grid columns up to index 4 are left untouched. The
        ' index is raised before each read, so the first grid column examined is 5.
        Dim iGroupIndex As Integer = 6
        Dim iColumnIndex As Integer = 4

        ' Walks grid and group columns together by CompareColumns. -1 hides the grid column, 0
        ' keeps it and moves to the next group, and 1 inserts a new column at this index. After an
        ' insert, the next pass reaches the column that was pushed right and compares it with the
        ' next group. Grid columns left over once the groups run out are hidden.
        While (iColumnIndex < dgvValves.Columns.Count - 1)
            iColumnIndex += 1
            Dim column As DataGridViewColumn = dgvValves.Columns(iColumnIndex)

            If (iGroupIndex >= valveGroups.Columns.Count) Then
                column.Visible = False
            Else
                ' Columns whose header contains "Flow" show only in pressure independent mode, and
                ' all others only outside it.
                If IsPressureIndependent <> column.HeaderText.Contains("Flow") Then
                    column.Visible = False
                Else
                    Dim valveGroupColumn As DataColumn = valveGroups.Columns(iGroupIndex)
                    Dim columnName As String = valveGroups.Columns(iGroupIndex).ColumnName
                    Select Case Valves.CompareColumns(column.Tag.ToString(), valveGroupColumn.Caption, DalvirixGlobals.Current.Region)
                        Case -1
                            column.Visible = False 'this is not a valid group for the current valve table so don't display it
                        Case 0
                            column.Visible = True 'Current Column exists in new group
                            iGroupIndex += 1
                        Case 1
                            Dim newColumn As DataGridViewTextBoxColumn = CreateValveGroupColumn(valveGroupColumn)
                            newColumn.Visible = True
                            dgvValves.Columns.Insert(iColumnIndex, newColumn)
                            iGroupIndex += 1
                    End Select
                End If
            End If
        End While

        ' Group columns still unmatched after the walk are appended at the end.
        While iGroupIndex < valveGroups.Columns.Count
            Dim valveGroupColumn As DataColumn = valveGroups.Columns(iGroupIndex)
            Dim newColumn As DataGridViewTextBoxColumn = CreateValveGroupColumn(valveGroupColumn)
            newColumn.Visible = True
            dgvValves.Columns.Add(newColumn)
            iGroupIndex += 1
        End While

        ' Setting the flag stops dgvValves_SelectionChanged from reloading actuators while the
        ' grids rebind.
        IgnoreValveSelectionChanged = True
        'Bind the data table to the appropriate controls.
        dgvValvesGroup.DataSource = valveGroupList
        dgvValves.DataSource = valveGroups
        IgnoreValveSelectionChanged = False

        ' The vertical scrollbar is found among the grid's child controls by its AccessibleName.
        ' Its width is subtracted only when it is visible.
        Dim vScroll As ScrollBar = Nothing
        For Each itm As Control In dgvValves.Controls
            If TypeOf itm Is ScrollBar Then
                vScroll = CType(itm, ScrollBar)
                If vScroll.AccessibleName.Contains("Vertical") Then Exit For
                vScroll = Nothing
            End If
        Next
        Dim showColWidth As Integer = dgvValves.Width
        If vScroll IsNot Nothing AndAlso vScroll.Visible = True Then showColWidth -= vScroll.Width

        ' Every column gets a fifth of the usable width, so five columns fit. Example: 500 px with
        ' a 17 px bar gives 483 / 5 = 96.6, which CInt makes 97.
        Dim eachColWidth As Double = showColWidth / 5
        For Each col As DataGridViewColumn In dgvValves.Columns
            col.Width = CInt(eachColWidth)
        Next

        dgvValvesGroup.ResumeLayout()
        dgvValves.Refresh()

        'Find the column which passes the Cv test.
        FindDisplayedColumn()
        CalculateEffectiveDpv()

        IncrementDisplayedValveColumn(0)

        ' Clears the first selected cell after the reload.
        If dgvValves.SelectedCells.Count > 0 Then
            dgvValves.SelectedCells(0).Selected = False
        End If

        Debug.WriteLine(DateTime.Now.ToLongTimeString() & ": Finish Load Valve Groups")
    End Sub

    ''' <summary>
    ''' Name and DataPropertyName are both the group column name, so binding works and
    ''' CalculateEffectiveDpv can look the column up by name. Tag keeps the Caption that
    ''' CompareColumns reads on later rebuilds.
    ''' </summary>
    Private Function CreateValveGroupColumn(ByVal groupCol As DataColumn) As DataGridViewTextBoxColumn
        Dim newColumn As New DataGridViewTextBoxColumn
        newColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        newColumn.HeaderText = groupCol.ColumnName
        newColumn.Resizable = DataGridViewTriState.False
        newColumn.DataPropertyName = groupCol.ColumnName
        newColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        newColumn.HeaderCell.Style.WrapMode = DataGridViewTriState.True
        newColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        newColumn.Name = groupCol.ColumnName
        newColumn.Tag = groupCol.Caption
        Return newColumn
    End Function

    ''' <summary>
    ''' IgnoreEffectiveDpv is a counter. It is raised for the work and lowered in both branches, so
    ''' a nested call exits at once. In the butterfly-only AM case, the label text "Velocity"
    ''' replaces the localized label.
    ''' </summary>
    Private Sub CalculateEffectiveDpv()
        If IgnoreEffectiveDpv <> 0 Then Exit Sub
        lblEffectiveDpv.Text = GetText("lblEffectiveDpv", "")
        If IsButterflyValveTypeOnlyAm Then lblEffectiveDpv.Text = "Velocity"

        'Increment the ignore variable.
        IgnoreEffectiveDpv += 1

        ' No pressure calculation is done for butterfly-only AM, for any mode other than water, or
        ' when Flow or CvKvs is zero.
        Dim noDpvCalc As Boolean = IsButterflyValveTypeOnlyAm
        If Not ApplicationMode = ValveApplicationMode.Water Then noDpvCalc = True
        If Flow = 0 OrElse CvKvs = 0 Then noDpvCalc = True

        ' Takes the reset branch for non-water modes, for a skipped calculation on other valves,
        ' or for zero flow on butterfly valves. For example, a butterfly valve with flow 50 and
        ' CvKvs 0 still gets velocities, because only Flow is checked in that case.
        If (noDpvCalc AndAlso Not IsButterflyValveTypeOnlyAm) OrElse (Flow = 0 AndAlso IsButterflyValveTypeOnlyAm) OrElse Not ApplicationMode = ValveApplicationMode.Water Then
            'Decrement the ignore variable.
            IgnoreEffectiveDpv -= 1

            'Reset column names and height.
            For Each col As DataGridViewColumn In dgvValves.Columns
                ' Restores each visible header to its Name, dropping any appended result line.
                If Not col.Visible Then Continue For
                col.HeaderText = col.Name
            Next
            dgvValves.Height = 168

            Dim g As Graphics = dgvValves.CreateGraphics
            Dim screenDpi As Integer = CInt(g.DpiX)
            ' The reset layout is grid at y 55, buttons at y 35 and height 168. The result layout
            ' below uses 42, 22 and 181, which is 13 px taller and grows upward to fit the extra
            ' header line.
            dgvValves.Location = New Drawing.Point(475, 55)

            btnPreviousValveColumn.Location = New Drawing.Point(475, 35)
            btnNextValveColumn.Location = New Drawing.Point(btnNextValveColumn.Location.X, 35)
        Else
            'Create the new table to replace the existing one.
            Dim newTable As New DataTable
            ' Builds one table column per visible grid column, skipping duplicate names.
            For Each col As DataGridViewColumn In dgvValves.Columns
                If Not col.Visible Then Continue For
                Dim newCol As New DataGridViewTextBoxColumn()
                newCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                newCol.Width = col.Width
                newCol.DataPropertyName = col.Name

                If newTable.Columns.Contains(col.Name) Then Continue For
                newTable.Columns.Add(col.Name)
            Next

            'Caclulate the Effective Differential Pressure
            Dim localFlow As Double = Flow
            'Finally add the row with calculated values.
            If Not noDpvCalc Then
                'Populate the new table
                Dim newRow As DataRow = newTable.NewRow()
                For Each col As DataColumn In newTable.Columns
                    If noDpvCalc Then
                        newRow.Item(col.ColumnName) = 0
                        Continue For
                    End If

                    ' The Cv is read from the header text between "=" and the first line break.
                    ' Columns without a nonzero number keep their header. The pressure drop is
                    ' (flow / Cv)^2 in internal units, so flow 20 and Cv 10 give 4 before
                    ' conversion to display units, rounded to one decimal.
                    Dim strCv As String = SwString.StrFindInsideDelimiters(col.ColumnName, "=", vbCrLf)
                    Dim cvValue As Double = 0
                    Double.TryParse(strCv, cvValue)
                    If cvValue = 0 Then Continue For
                    cvValue = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForInternal(cvValue)
                    Dim effectivePd As Double = DalvirixGlobals.Current.Units.ConvertPressureForDisplay((localFlow / cvValue) ^ 2)
                    effectivePd = Math.Round(effectivePd, 1)
                    newRow.Item(col.ColumnName) = effectivePd

                    'Modify the column.
                    btnPreviousValveColumn.Location = New Drawing.Point(475, 22)
                    btnNextValveColumn.Location = New Drawing.Point(btnNextValveColumn.Location.X, 22)

                    dgvValves.Height = 181
                    dgvValves.Location = New Drawing.Point(475, 42)

                    Dim GridColumn As DataGridViewColumn = dgvValves.Columns(col.ColumnName)
                    Dim hdrText As String = col.ColumnName
                    ' The header keeps its first line, and at the first line break the label, the
                    ' value and the pressure units are put in through StrReplaceChar.
                    Dim pos As Integer = hdrText.IndexOf(vbCrLf)
                    If pos <> -1 Then
                        Dim newResult As String = vbCrLf & lblEffectiveDpv.Text & "=" & effectivePd.ToString & " (" & DalvirixGlobals.Current.PressureUnitsText & ")"
                        hdrText = hdrText.StrReplaceChar(pos, newResult)
                    End If
                    GridColumn.HeaderText = hdrText
                Next
                newTable.Rows.Add(newRow)
            End If

            ' Velocity is 0.4085 × flow / d², with the pipe size taken from the column name. For
            ' example, flow 100 and size 4 give 0.4085 × 100 / 16 ≈ 2.55 fps, which is then
            ' converted for display and rounded to one decimal.
            If IsButterflyValveTypeOnlyAm Then
                Dim newRow As DataRow = newTable.NewRow()
                For Each col As DataColumn In newTable.Columns
                    'Get Valve Pipe Size from the Col.Name which comprises of MfgPartNumber
                    Dim pipeSize As Double = WaterValveGrid.GetPipeSizeFromColumnName(col.ColumnName)

                    'Formulae for Velocity 0.4085*flow/diameter^2 which gives fps format
                    Dim effectiveVelocity As Double = 0.4085 * localFlow / pipeSize ^ 2

                    effectiveVelocity = DalvirixGlobals.Current.Units.ConvertVelocityForDisplay(effectiveVelocity)
                    newRow.Item(col.ColumnName) = Math.Round(effectiveVelocity, 1)

                    'Modify the column.
                    btnPreviousValveColumn.Location = New Drawing.Point(475, 22)
                    btnNextValveColumn.Location = New Drawing.Point(btnNextValveColumn.Location.X, 22)
                    dgvValves.Height = 181
                    dgvValves.Location = New Drawing.Point(475, 42)

                    Dim GridColumn As DataGridViewColumn = dgvValves.Columns(col.ColumnName)
                    Dim hdrText As String = col.ColumnName
                    Dim pos As Integer = hdrText.IndexOf(vbCrLf)
                    If pos <> -1 Then
                        Dim strUnitSuffix As String = " (fps)"
                        ' The unit suffix is fps unless the AM unit type is metric.
                        If DalvirixGlobals.Current.AmUnitType = DalvirixAmUnitType.Metric Then
                            strUnitSuffix = " (m/s)"
                        End If
                        Dim newResult As String = vbCrLf & lblEffectiveDpv.Text & "=" & Math.Round(effectiveVelocity, 1).ToString & strUnitSuffix
                        hdrText = hdrText.StrReplaceChar(pos, newResult)
                    End If
                    GridColumn.HeaderText = hdrText
                Next
                newTable.Rows.Add(newRow)
            End If

            'Decrement the ignore variable.
            IgnoreEffectiveDpv -= 1
        End If
    End Sub

    ''' <summary>
    ''' Finds the Cv column which passes the test.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FindDisplayedColumn()
        'Reset the background colors.
        Dim col As DataGridViewColumn
        ' Backgrounds are reset before the zero check, so a zero value leaves no column
        ' highlighted.
        For Each col In dgvValves.Columns
            col.DefaultCellStyle.BackColor = SystemColors.Window
        Next

        Dim CellFlow As Double = 0
        ' Flow is the value to match for pressure independent valves and for butterfly valves in
        ' water; every other case uses the CvKvs coefficient.
        If IsPressureIndependent OrElse (IsButterflyValveTypeOnlyAm AndAlso ApplicationMode = ValveApplicationMode.Water) Then
            CellFlow = Flow
        Else
            CellFlow = CvKvs
        End If

        'Exit for 0 Flow or Cv
        If CellFlow = 0 Then Return

        'Find the recommended valves relative to the new CellFlow
        With ValveGrid()
            ' ValveGrid() returns a new object on each call, so the current inputs are copied onto
            ' it before FindRecommendedValves runs.
            .IsPressureIndependent = IsPressureIndependent : .ApplicationMode = ApplicationMode
            .Flow = Flow : .CvKvs = CvKvs : .PipeSize = PipeSize
            .FindRecommendedValves(CellFlow)
        End With

        'Increment the valve column.
        IncrementDisplayedValveColumn(0)
    End Sub

    ''' <summary>
    ''' The shared valve grid steps (WaterValveGrid) on this selector's grids.
    ''' </summary>
    Private Function ValveGrid() As WaterValveGrid
        ' Each call wraps the same grids, buttons and Valves in a new WaterValveGrid. Any state
        ' kept between calls therefore lives in those controls, not in the wrapper.
        Return New WaterValveGrid With {.dgvValves = dgvValves, .dgvValvesEffectiveDpv = dgvValvesEffectiveDpv,
            .btnPreviousValveColumn = btnPreviousValveColumn, .btnNextValveColumn = btnNextValveColumn, .Valves = Valves}
    End Function

    ''' <summary>
    ''' An amount of 0 re-applies the current column position without moving it.
    ''' </summary>
    Private Sub IncrementDisplayedValveColumn(ByVal intAmount As Integer)
        ValveGrid().IncrementDisplayedValveColumn(intAmount)
    End Sub

    Private Sub dgvValves_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles dgvValves.Scroll
        ' Only vertical scrolling is mirrored into the group grid.
        If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then dgvValvesGroup.FirstDisplayedScrollingRowIndex = dgvValves.FirstDisplayedScrollingRowIndex
    End Sub

    Private Sub btnPreviousValveColumn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreviousValveColumn.Click
        ' Moves back only when the first displayed column is not already index 0.
        If dgvValves.FirstDisplayedScrollingColumnIndex <> 0 Then IncrementDisplayedValveColumn(-1)
    End Sub

    Private Sub btnNextValveColumn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNextValveColumn.Click
        If dgvValves.FirstDisplayedScrollingColumnIndex <> dgvValves.Columns.Count Then IncrementDisplayedValveColumn(1)
    End Sub

    Private Sub dgvValvesGroup_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvValvesGroup.SelectionChanged
        ' The group grid never keeps a selection.
        If dgvValvesGroup.SelectedRows.Count > 0 Then dgvValvesGroup.SelectedRows(0).Selected = False
    End Sub

    Private Sub dgvValves_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvValves.SelectionChanged
        ' Every selection change re-applies the column position. Actuators reload only when the
        ' grid is not being rebound.
        IncrementDisplayedValveColumn(0)
        If Not IgnoreValveSelectionChanged Then LoadActuators()
    End Sub

    Private Sub dgvValves_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvValves.CellClick
        ' Headers and actuators are refreshed only when ValveCellClick returns True.
        If ValveGrid().ValveCellClick(e, SelectedValveMfgPartNumber) Then
            CalculateEffectiveDpv()
            LoadActuators()
        End If
    End Sub

#End Region

End Class
