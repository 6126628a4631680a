' Code-behind for a water valve selection control. It waits for edits to the flow, pressure and Cv
' boxes to settle, then passes the last kind of edit to a recalculation. It opens helper dialogs
' for flow and differential pressure. It rebuilds the valve grid's columns from grouped valve
' data, then fills one-row grids under it with effective differential pressure for each visible
' valve column. LoadValveGroups drives the main sequence: bind the grids, then
' FindDisplayedColumn, CalculateEffectiveDpv and IncrementDisplayedValveColumn. The Ignore* flags
' and Current.ValveDataTableChanged coordinate these steps so work started by binding is held back
' or skipped.
Imports Aldenor.Data
Imports Aldenor.Types
Imports Aldenor.Windows.Forms

Partial Public Class uctWaterAssemblyPartSelectionV3
    Inherits DalvirixPartSelector

    Private Sub AddTxtHandlers()
        AddHandler txtFlow.TextChanged, AddressOf txtFlow_TextChanged
        AddHandler txtDiffPressure.TextChanged, AddressOf txtDiffPressure_TextChanged
        AddHandler txtOutletPressure.TextChanged, AddressOf txtOutletPressure_TextChanged
        AddHandler txtCv.TextChanged, AddressOf txtCv_TextChanged
    End Sub

    ''' <summary>
    ''' Edits in either the sequence 1 or the sequence 2 flow box report the same "Flow" key, so the
    ''' delayed recalculation cannot tell which box changed.
    ''' </summary>
    Private Sub txtFlow_TextChanged(sender As Object, e As EventArgs) Handles txtFlow.TextChanged, txtFlowS2.TextChanged
        CvInputChanged("Flow")
    End Sub

    Private Sub txtDiffPressure_TextChanged(sender As Object, e As EventArgs) Handles txtDiffPressure.TextChanged, txtDiffPressureS2.TextChanged
        CvInputChanged("DifferentialPressure")
    End Sub

    Private Sub txtOutletPressure_TextChanged(sender As Object, e As EventArgs) Handles txtOutletPressure.TextChanged
        CvInputChanged("OutletPressure")
    End Sub

    Private Sub txtCv_TextChanged(sender As Object, e As EventArgs) Handles txtCv.TextChanged, txtCvS2.TextChanged
        CvInputChanged("Cv")
    End Sub

    ''' <summary>
    ''' Delays recalculation until typing pauses. The first edit creates a 1000 ms WinForms timer
    ''' once and starts it. Edits made while it runs only set mvarCvInputChanged, so the tick
    ''' handler waits one more interval.
    ''' </summary>
    Private Sub CvInputChanged(strType As String)
        If IgnoreCvInputChanges Then Return
        If mvarCvInputChangedTimer Is Nothing Then
            mvarCvInputChangedTimer = New System.Windows.Forms.Timer
            mvarCvInputChangedTimer.Interval = 1000
            AddHandler mvarCvInputChangedTimer.Tick, AddressOf CvInputChangedTimer_Tick
        End If
        ' Only the latest kind of edit is kept: if flow and then Cv are edited within the same
        ' wait, only CvChanged runs.
        mvarCvInputChangedType = strType
        ' A running timer is not restarted; the flag alone makes the next tick skip its dispatch.
        If mvarCvInputChangedTimer.Enabled Then
            mvarCvInputChanged = True
            Return
        End If
        mvarCvInputChangedTimer.Start()
    End Sub

    ''' <summary>
    ''' A tick that finds the flag set clears it and leaves the timer running, so dispatch happens
    ''' only after a whole interval with no edit. For example, edits at 0 s and 0.5 s give a skipped
    ''' tick at 1 s and the dispatch at 2 s.
    ''' </summary>
    Private Sub CvInputChangedTimer_Tick(sender As Object, e As EventArgs)
        If mvarCvInputChanged Then
            mvarCvInputChanged = False
            Return
        End If
        mvarCvInputChangedTimer.Stop()
        ' Checked again because the ignore flag may have been raised after the edit that started
        ' the timer; the timer is already stopped, so that pending edit is dropped.
        If IgnoreCvInputChanges Then Return
        ' A key that matches no case is dropped without any recalculation.
        Select Case mvarCvInputChangedType
            Case "Flow" : FlowChanged()
            Case "DifferentialPressure" : DifferentialPressureChanged()
            Case "OutletPressure" : OutletPressureChanged()
            Case "Cv" : CvChanged()
        End Select
    End Sub

    ''' <summary>
    ''' The calculations dialog is created once and kept in CalculationsForm, so its inputs carry
    ''' over between clicks and are shared with the sequence 2 flow button.
    ''' </summary>
    Private Sub btnCalcFlow2_Click(sender As Object, e As EventArgs) Handles btnCalcFlow2.Click
        If CalculationsForm Is Nothing Then
            CalculationsForm = New frmCalculations
            CalculationsForm.Initialize(Current.Region)
        End If
        If CalculationsForm.ShowDialog = DialogResult.OK Then
            ' The dialog's flow is converted into the current flow units with two decimals.
            ' Setting the text raises TextChanged, which also starts the delayed recalculation.
            txtFlow.Text = Current.Units.FlowWater.ConvertBetweenUnits(CalculationsForm.Flow, 2, Current.GetFlowUnits()).ToString("0.00")
        End If
        ' Kv/Cv is recalculated whether the dialog was accepted or cancelled.
        CalculateKvCv()
    End Sub

    ''' <summary>
    ''' Same steps as the sequence 1 button, but it writes the second flow box and recalculates the
    ''' sequence 2 values.
    ''' </summary>
    Private Sub btnCalcFlowS2_Click(sender As Object, e As EventArgs) Handles btnCalcFlowS2.Click
        If CalculationsForm Is Nothing Then
            CalculationsForm = New frmCalculations
            CalculationsForm.Initialize(Current.Region)
        End If
        If CalculationsForm.ShowDialog = DialogResult.OK Then
            txtFlowS2.Text = Current.Units.FlowWater.ConvertBetweenUnits(CalculationsForm.Flow, 2, Current.GetFlowUnits()).ToString("0.00")
        End If
        CalculateKvCvS2()
    End Sub

    Private Sub btnCalcDifferentialPressure_Click(sender As Object, e As EventArgs) Handles btnCalcDifferentialPressure.Click
        ' A new dialog is made on each click and seeded with the current differential pressure;
        ' only OK writes the converted value back.
        Dim frmCdp As New frmCalcDifferentialPressure
        frmCdp.Initialize(DifferentialPressure)
        If frmCdp.ShowDialog = DialogResult.OK Then
            DifferentialPressure = frmCdp.ConvertedPsi
        End If
        CalculateKvCv()
    End Sub

    ''' <summary>
    ''' Overwrites the Cv rating of valves with certain body styles using a per-part, per-size
    ''' adjustment table. It does nothing for the EU region or when no valve data is loaded.
    ''' </summary>
    Private Sub AdjustValveCvs()
        If Current.Region = DalvirixRegion.EU OrElse Valves Is Nothing Then Return
        Dim dv As New DataView(Valves.ValveDataView.Table)
        ' Only rows with these body style codes are candidates for adjustment.
        dv.RowFilter = "ValveBodyStyle IN (2,7,12)"
        Dim sql As String = "SELECT * FROM ValveCvAdjustment"
        Dim strMessage As String = String.Empty
        ' The whole adjustment table is read once and then searched in memory for each row; any
        ' reported error message leaves every rating unchanged.
        Dim dtAdjusts As DataTable = Current.DalvirixConnection.ExecuteDataTable(sql, "ValveCvAdjustments", strMessage)
        If strMessage <> String.Empty Then Return
        Dim intValveBodySize As Integer = -1
        For Each dvrv As DataRowView In dv
            Dim dr As DataRow = dvrv.Row
            Dim strPartNum As String = dr.GetStringValue("MfgPartNumber", "", "")
            Dim mySize As Integer = 0
            If intValveBodySize = -1 Then
                mySize = dr.GetIntegerValue("ValveBodySize", 0, 0)
            Else
                mySize = intValveBodySize
            End If
            ' Single quotes in the part number are doubled so the DataTable.Select expression
            ' stays valid. A match needs both the part number and the pipe size.
            Dim foundAdjusts() As DataRow = dtAdjusts.Select("ValveMfgPartNumber = '" & strPartNum.Replace("'", "''") & "' AND PipeSize = " & mySize)
            If foundAdjusts.Length = 0 Then Continue For
            ' The first match wins. The view is built over the valve table itself, so this writes
            ' the adjusted rating straight into the shared valve data.
            dr("ValveCvRating") = foundAdjusts(0)("AdjustedCv")
        Next
    End Sub

    ''' <summary>
    ''' Header cells (row index -1) are skipped. A value containing a comma holds several part
    ''' numbers. It is shown as the text inside its brackets; without brackets it shows "HD/HDU"
    ''' when it mentions HDU, otherwise the generic select prompt. The cell is then styled as a
    ''' link.
    ''' </summary>
    Private Sub dgvValves_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvValves.CellFormatting
        If e.RowIndex < 0 Then Return
        Dim dgvcell As DataGridViewTextBoxCell = dgvValves.Rows(e.RowIndex).Cells(e.ColumnIndex)
        Dim IsLink As Boolean = False
        If Not e.Value Is Nothing AndAlso e.Value.ToString.Contains(",") Then
            Dim strText As String = SwString.StrFindInsideDelimiters(e.Value.ToString, "[", "]")
            If strText = String.Empty Then
                If e.Value.ToString.Contains("HDU") Then
                    e.Value = "HD/HDU"
                Else
                    e.Value = DalvirixTable.SelectText
                End If
            Else
                e.Value = strText
            End If
            IsLink = True
        End If
        Dim dtGrouped As DataTable = dgvValves.DataSource
        If Not e.Value Is Nothing AndAlso IsLink Then
            DalvirixDataGridView.FormatLinkCell(dgvcell)
        End If
    End Sub

    ''' <summary>
    ''' Any change to the valve data view rebuilds both the group grid and the valve grid.
    ''' </summary>
    Private Sub ValveDataView_Changed(sender As Object, e As EventArgs)
        WriteLine("Valve Dataview Changed", 0)
        LoadValveGroups()
    End Sub

    ''' <summary>
    ''' Rebuilds the valve grid against freshly grouped valve data and resizes its columns. It then
    ''' recomputes recommendations, effective pressure and the displayed column. It drives the
    ''' splash progress bar from 85 to 100 while doing so.
    ''' </summary>
    Private Sub LoadValveGroups()
        WriteLine("Load Valve Groups", 0)
        If IgnoreValveGroup Then Exit Sub
        dgvValvesGroup.SuspendLayout()

        SwForm.HourglassOn(ParentForm)
        If Not Current.IgnoreSplashScreenProgress Then SwProgressBar.SetValue(Current.SplashScreenProgressBar, 85)

        WriteLine("Get Distinct Group Keys", 2)
        ' The base table's first seven columns never get grid columns here, so column matching
        ' starts at index 7.
        Dim dtBase As DataTable = Valves.GetValvesByGroup(Current.Region, True, IsPressureIndependent, ValveBodySizeProperty, ButterflyControlSelected)

        ' The group grid is bound to its own copy of the grouped rows.
        Dim dtGroup As DataTable = New DataView(dtBase).ToTable()
        ' Both grids are unbound before their columns are rearranged, so the later binding uses
        ' the new DataPropertyName values.
        dgvValvesGroup.DataSource = Nothing
        dgvValves.DataSource = Nothing
        Current.ValveDataTableChanged = True

        WriteLine("While Loop 1", 2)
        Dim colGroup As DataColumn

        Dim colIndex As Integer = 7
        Dim dgvColIndex As Integer = -1
        Dim flowString As String = DalvirixTextTranslations.GetText("lblFlow", "")
        ' Walks the existing grid columns and the data columns side by side. The loop bound is
        ' read again on each pass because inserts make the column list longer.
        Do While dgvColIndex < (dgvValves.Columns.Count - 1)
            dgvColIndex = dgvColIndex + 1
            Dim dgvCol As DataGridViewColumn = dgvValves.Columns(dgvColIndex)
            If colIndex >= dtBase.Columns.Count Then
                dgvCol.Visible = False
                Continue Do
            End If
            ' In pressure independent mode only columns whose header carries the flow label are
            ' kept; otherwise only columns without it are kept.
            If IsPressureIndependent <> dgvCol.HeaderText.Contains(flowString) Then
                dgvCol.Visible = False
                Continue Do
            End If
            colGroup = dtBase.Columns(colIndex)
            Dim strColTitle As String = dtBase.Columns(colIndex).ColumnName
            ' Compares the column's Tag with the data column's caption. A result of 0 reuses the
            ' grid column for this data column; 1 means this data column has no grid column yet;
            ' -1 hides a grid column that has no data column at this point.
            Select Case Valves.CompareColumns(dgvCol.Tag.ToString, colGroup.Caption, Current.Region)
                Case 0 'Match
                    dgvCol.Visible = True
                    dgvCol.DataPropertyName = colGroup.ColumnName
                    dgvCol.HeaderText = colGroup.ColumnName
                    dgvCol.Name = colGroup.ColumnName
                    colIndex = colIndex + 1
                Case 1 'Insert
                    Dim dgvNewCol As DataGridViewTextBoxColumn = CreateValveGroupColumn(colGroup)
                    dgvNewCol.Visible = True
                    ' Inserting at the current position pushes dgvCol one place to the right, so
                    ' the next pass looks at it again against the next data column.
                    dgvValves.Columns.Insert(dgvColIndex, dgvNewCol)
                    colIndex = colIndex + 1
                Case -1 'Hide dgvCol
                    dgvCol.Visible = False
            End Select
        Loop

        If Not Current.IgnoreSplashScreenProgress Then SwProgressBar.SetValue(Current.SplashScreenProgressBar, 90)
        WriteLine("Add to end", 2)
        ' Data columns still left after every grid column was used get new columns at the end.
        If colIndex < dtBase.Columns.Count Then
            For cIndex As Integer = colIndex To dtBase.Columns.Count - 1
                Dim colNext As DataColumn = dtBase.Columns(cIndex)
                Dim dgvCol As DataGridViewTextBoxColumn = CreateValveGroupColumn(colNext)
                dgvCol.Visible = True
                dgvValves.Columns.Add(dgvCol)
            Next
        End If
        WriteLine("Set Datasources", 2)
        ' Selection handling is suppressed while binding, so selection events raised by the
        ' binding are ignored.
        IgnoreValveSelectionChanged = True
        dgvValvesGroup.DataSource = dtGroup
        dgvValves.DataSource = dtBase
        Current.ValveDataTableChanged = True
        IgnoreValveSelectionChanged = False

        If Not Current.IgnoreSplashScreenProgress Then SwProgressBar.SetValue(Current.SplashScreenProgressBar, 95)
        WriteLine("Scroll Bar", 2)
        Dim vertScrollBar As ScrollBar = Nothing
        ' Only a vertical scroll bar counts; a horizontal one found first is set back to Nothing
        ' and the search goes on.
        For Each ctl As Control In dgvValves.Controls
            If TypeOf (ctl) Is ScrollBar Then
                vertScrollBar = ctl
                If TypeOf ctl Is VScrollBar Then Exit For
                vertScrollBar = Nothing
            End If
        Next

        Dim dgvWidth As Integer = dgvValves.Width
        If Not (vertScrollBar Is Nothing) AndAlso vertScrollBar.Visible Then
            dgvWidth -= vertScrollBar.Width
        End If

        dgvValvesEffectiveDpv.Width = dgvWidth

        ' Integer division gives every column a fifth of the usable width. For example, 800 px
        ' less a 17 px scroll bar gives 783 \ 5 = 156 px per column.
        Dim colMinWidth As Double = dgvWidth \ 5
        For Each col As DataGridViewColumn In dgvValves.Columns
            col.Width = colMinWidth
        Next

        WriteLine("Resuming/Refresh", 2)
        SwForm.HourglassOff(ParentForm, False)
        dgvValvesGroup.ResumeLayout()
        dgvValves.Refresh()

        ' These steps run only after binding because they read the bound grid and its columns.
        FindDisplayedColumn()
        CalculateEffectiveDpv()
        IncrementDisplayedValveColumn(0)

        If dgvValves.SelectedCells.Count > 0 Then dgvValves.SelectedCells(0).Selected = False
        ' Clearing the selection in code does not raise SelectionChanged everywhere (Mono), so the
        ' actuators of the valve no longer selected are dropped here.
        LoadActuators()

        If Not Current.IgnoreSplashScreenProgress Then SwProgressBar.SetValue(Current.SplashScreenProgressBar, 100)
        ' Once the first full load finishes, later rebuilds no longer move the splash progress
        ' bar.
        If Not Current.IgnoreSplashScreenProgress Then Current.IgnoreSplashScreenProgress = True
    End Sub

    ''' <summary>
    ''' Builds a fixed-width, unsortable, centred column bound by column name. The caption goes into
    ''' Tag because LoadValveGroups compares Tag when it rebuilds. ValveHasPdf is handed to the
    ''' column as its PDF delegate.
    ''' </summary>
    Private Function CreateValveGroupColumn(groupCol As DataColumn) As DataGridViewTextBoxColumn
        Dim dgvPdfColumn As New DataGridViewPdfColumn
        dgvPdfColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        dgvPdfColumn.HeaderText = groupCol.ColumnName
        dgvPdfColumn.Resizable = DataGridViewTriState.[False]
        dgvPdfColumn.DataPropertyName = groupCol.ColumnName
        dgvPdfColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPdfColumn.HeaderCell.Style.WrapMode = DataGridViewTriState.[True]
        dgvPdfColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvPdfColumn.Name = groupCol.ColumnName
        dgvPdfColumn.Tag = groupCol.Caption
        dgvPdfColumn.SetPdfDelegate(AddressOf ValveHasPdf)
        Return dgvPdfColumn
    End Function

    ''' <summary>
    ''' Fills the one-row grids under the valve grid with effective differential pressure for each
    ''' visible valve column. Pressure independent mode gets a min-max range; water mode gets a
    ''' single pressure drop. Other modes, or zero flow or Cv/Kvs, leave the grids empty.
    ''' IgnoreEffectiveDpv works as a counter: it is raised before the grids are rebuilt and lowered
    ''' on both exits, so a call made during the rebuild returns at once.
    ''' </summary>
    Private Sub CalculateEffectiveDpv()
        If IgnoreEffectiveDpv Then Return
        ' For butterfly shut-off valves, a column is hidden as soon as one of its rows has a valve
        ' whose effective drop at the current flow exceeds that valve's maximum. Valves with no
        ' stored maximum are ignored.
        If ButterflyShutOffSelected Then
            For Each dgvCol As DataGridViewColumn In dgvValves.Columns
                If Not dgvCol.Visible Then Continue For
                For rNdx As Integer = 0 To dgvValves.RowCount - 1
                    Dim dgvRow As DataGridViewRow = dgvValves.Rows(rNdx)
                    If dgvRow Is Nothing Then Exit For
                    Dim strPartNumber As String = dgvRow.Cells(dgvCol.HeaderText).FormattedValue.ToString
                    Dim colEffDpv As Double = Valves.GetDoubleValueForValve(strPartNumber, "ValveEffectiveDpvMax")
                    If colEffDpv = 0 Then Continue For
                    ' Kvs is read from the column header: the text between "=" and the line break,
                    ' cut at the first space. A header with no number there skips the column.
                    Dim stringKvCalc As String = Aldenor.Types.SwString.StrFindInsideDelimiters(dgvCol.HeaderText, "=", vbCrLf)
                    stringKvCalc = Aldenor.Types.SwString.StrLeftBeforeString(stringKvCalc, " ", stringKvCalc)
                    Dim dKvs As Double = 0
                    Double.TryParse(stringKvCalc, dKvs)
                    If dKvs = 0 Then Continue For
                    If Current.Units.KvsSameAsFlowUnits Then dKvs = Current.Units.FlowWater.ConvertDisplayToInternal(dKvs)
                    ' The drop is 100 × (flow / Kvs)². For example, flow 10 and Kvs 5 give 100 × 4
                    ' = 400 before display conversion.
                    Dim dEffDpv As Double = Current.Units.ConvertPressureForDisplay(100 * ((Flow / dKvs) ^ 2))
                    If dEffDpv > colEffDpv Then dgvCol.Visible = False
                Next
            Next
            ' Recommendations are redone after the hides, but only when a Cv/Kvs value is set.
            If CvKvs <> 0 Then FindRecommendedValvesV2(0)
        End If
        If SixWayTypeOnlySelected Then
            ' The sequence 1 label names its sequence only when the six-way type is selected
            ' alone; the sequence 2 label always does.
            lblEffectiveDpv.Text = DalvirixTextTranslations.GetText("lblEffectiveDpv", "") & " " & DalvirixTextTranslations.GetText("lblSequence1", "") & " (" & Current.PressureUnitsText & "):"
        Else
            lblEffectiveDpv.Text = DalvirixTextTranslations.GetText("lblEffectiveDpv", "") & " (" & Current.PressureUnitsText & "):"
        End If
        lblEffectiveDpvS2.Text = DalvirixTextTranslations.GetText("lblEffectiveDpv", "") & " " & DalvirixTextTranslations.GetText("lblSequence2", "") & " (" & Current.PressureUnitsText & "):"
        IgnoreEffectiveDpv += 1

        ' Unbound first, so no row is left without its columns while the grids are rebuilt.
        dgvValvesEffectiveDpv.DataSource = Nothing
        dgvValvesEffectiveDpvS2.DataSource = Nothing
        dgvValvesEffectiveDpv.Columns.Clear()
        dgvValvesEffectiveDpvS2.Columns.Clear()
        Dim dt As New DataTable
        Dim dt2 As New DataTable

        'Get Min/Max DP Items
        Dim isError As Boolean = False
        Dim valveFlow As Double = Flow
        Dim valveFlowS2 As Double = FlowS2
        ' In this mode, the columns of both grids and both tables are keyed by the valve grid
        ' column index as text, so each range lines up under its valve column.
        If ApplicationMode = ValveApplicationMode.PressureIndependent Then
            Dim dgvColumnsToDisplay As New List(Of Integer)
            For Each dgvCol As DataGridViewColumn In dgvValves.Columns
                If Not dgvCol.Visible Then Continue For
                dgvColumnsToDisplay.Add(dgvCol.Index)

                Dim dgvCellImage As New DataGridViewTextBoxColumn
                dgvCellImage.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                dgvCellImage.Width = dgvCol.Width
                dgvCellImage.DataPropertyName = dgvCol.Index.ToString

                Dim dgvCellImageS2 As New DataGridViewTextBoxColumn
                dgvCellImageS2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                dgvCellImageS2.Width = dgvCol.Width
                dgvCellImageS2.DataPropertyName = dgvCol.Index.ToString

                dgvValvesEffectiveDpv.Columns.Add(dgvCellImage)
                dgvValvesEffectiveDpvS2.Columns.Add(dgvCellImageS2)

                If dt.Columns.Contains(dgvCol.Index.ToString) = True Or dt2.Columns.Contains(dgvCol.Index.ToString) = True Then Continue For
                dt.Columns.Add(dgvCol.Index.ToString)
                dt2.Columns.Add(dgvCol.Index.ToString)
            Next
            Dim dr As DataRow = dt.NewRow
            Dim dr2 As DataRow = dt2.NewRow

            For Each colIndex As Integer In dgvColumnsToDisplay
                Dim strPartNumber As String = String.Empty
                Dim eValveBodyStyle As ValveBodyStyle = ValveBodyStyle.Unknown
                Dim strProductFamily = String.Empty
                Dim strControlType = String.Empty
                Dim dMinDpv As Double = 0
                Dim dMaxDpv As Double = 0
                Dim dMinDpv2 As Double = 0
                Dim dMaxDpv2 As Double = 0

                ' Every row of the column is scanned. A cell holding several comma-separated
                ' parts, with its brackets removed, contributes each of its parts.
                For rowNdx As Integer = 0 To dgvValves.Rows.Count - 1
                    If dgvValves(colIndex, rowNdx).Value Is Nothing Then Continue For
                    strPartNumber = dgvValves(colIndex, rowNdx).Value.ToString
                    If strPartNumber <> String.Empty Then
                        Dim arrParts As New List(Of String)
                        If strPartNumber.Contains(",") Then
                            strPartNumber = strPartNumber.Replace("[", "")
                            strPartNumber = strPartNumber.Replace("]", "")
                            arrParts = SwString.StrSplitToList(strPartNumber, ",")
                        Else
                            arrParts.Add(strPartNumber)
                        End If
                        For Each strPart As String In arrParts
                            Dim dpvRanges As ValveEffectiveDpvRange = CalcPressureIndependentDpvRanges(strPart)
                            ' Zero means no value. The range is therefore the smallest nonzero
                            ' minimum and the largest nonzero maximum; for example, parts with
                            ' minimums 3, 5 and 0 give 3.
                            If dpvRanges.MinDpvSequence1 <> 0 AndAlso dMinDpv = 0 Then
                                dMinDpv = dpvRanges.MinDpvSequence1
                            ElseIf dpvRanges.MinDpvSequence1 <> 0 AndAlso dMinDpv <> 0 Then
                                If dpvRanges.MinDpvSequence1 < dMinDpv Then
                                    dMinDpv = dpvRanges.MinDpvSequence1
                                End If
                            End If
                            If dpvRanges.MaxDpvSequence1 <> 0 AndAlso dMaxDpv = 0 Then
                                dMaxDpv = dpvRanges.MaxDpvSequence1
                            ElseIf dpvRanges.MaxDpvSequence1 <> 0 AndAlso dMaxDpv <> 0 Then
                                If dpvRanges.MaxDpvSequence1 > dMaxDpv Then
                                    dMaxDpv = dpvRanges.MaxDpvSequence1
                                End If
                            End If
                            ' Sequence 2 ranges are gathered only when the PI six-way CCV is the
                            ' only selected valve type.
                            If Pi6wccvTypeSelected AndAlso CountOfSelectedValveTypes = 1 Then
                                If dpvRanges.MinDpvSequence2 <> 0 AndAlso dMinDpv2 = 0 Then
                                    dMinDpv2 = dpvRanges.MinDpvSequence2
                                ElseIf dpvRanges.MinDpvSequence2 <> 0 AndAlso dMinDpv2 <> 0 Then
                                    If dpvRanges.MinDpvSequence2 < dMinDpv2 Then
                                        dMinDpv2 = dpvRanges.MinDpvSequence2
                                    End If
                                End If
                                If dpvRanges.MaxDpvSequence2 <> 0 AndAlso dMaxDpv2 = 0 Then
                                    dMaxDpv2 = dpvRanges.MaxDpvSequence2
                                ElseIf dpvRanges.MaxDpvSequence2 <> 0 AndAlso dMaxDpv2 <> 0 Then
                                    If dpvRanges.MaxDpvSequence2 > dMaxDpv2 Then
                                        dMaxDpv2 = dpvRanges.MaxDpvSequence2
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                ' After display conversion the minimum rounds up and the maximum rounds to the
                ' nearest whole number, so 2.1 to 7.6 shows as "3 - 8". If either end is zero the
                ' cell stays empty.
                dMinDpv = Math.Ceiling(Current.Units.ConvertPressureForDisplay(dMinDpv))
                dMaxDpv = Math.Round(Current.Units.ConvertPressureForDisplay(dMaxDpv), 0)
                If Pi6wccvTypeSelected AndAlso CountOfSelectedValveTypes = 1 Then
                    dMinDpv2 = Math.Ceiling(Current.Units.ConvertPressureForDisplay(dMinDpv2))
                    dMaxDpv2 = Math.Round(Current.Units.ConvertPressureForDisplay(dMaxDpv2), 0)
                End If

                If dMinDpv <> 0 AndAlso dMaxDpv <> 0 Then
                    dr(colIndex.ToString) = dMinDpv.ToString & " - " & dMaxDpv.ToString
                Else
                    dr(colIndex.ToString) = String.Empty
                End If
                If Pi6wccvTypeSelected AndAlso CountOfSelectedValveTypes = 1 Then
                    If dMinDpv2 <> 0 AndAlso dMaxDpv2 <> 0 Then
                        dr2(colIndex.ToString) = dMinDpv2.ToString & " - " & dMaxDpv2.ToString
                    Else
                        dr2(colIndex.ToString) = String.Empty
                    End If
                End If
            Next
            dt.Rows.Add(dr)
            dgvValvesEffectiveDpv.DataSource = dt
            If Pi6wccvTypeSelected AndAlso CountOfSelectedValveTypes = 1 Then
                dt2.Rows.Add(dr2)
                dgvValvesEffectiveDpvS2.DataSource = dt2
            End If
        End If

        ' Only water mode goes further. Pressure independent mode keeps the grid it just bound;
        ' every other mode, and any zero flow or Cv/Kvs, leaves both grids unbound.
        If ApplicationMode <> ValveApplicationMode.Water Then
            isError = True
        End If
        If Flow = 0 OrElse CvKvs = 0 Then
            isError = True
        End If

        If isError OrElse ApplicationMode <> ValveApplicationMode.Water Then
            If ApplicationMode <> ValveApplicationMode.PressureIndependent Then
                dgvValvesEffectiveDpv.DataSource = Nothing
                dgvValvesEffectiveDpvS2.DataSource = Nothing
            End If
            IgnoreEffectiveDpv -= 1
            Return
        End If
        ' In water mode, grid and table columns are keyed by the valve column header text, which
        ' also carries the Kvs value read below.
        For Each dgvCol As DataGridViewColumn In dgvValves.Columns
            If Not dgvCol.Visible Then Continue For

            Dim dgvCellImage As New DataGridViewTextBoxColumn
            dgvCellImage.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            dgvCellImage.Width = dgvCol.Width
            dgvCellImage.DataPropertyName = dgvCol.HeaderText

            Dim dgvCellImageS2 As New DataGridViewTextBoxColumn
            dgvCellImageS2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            dgvCellImageS2.Width = dgvCol.Width
            dgvCellImageS2.DataPropertyName = dgvCol.HeaderText

            dgvValvesEffectiveDpv.Columns.Add(dgvCellImage)
            dgvValvesEffectiveDpvS2.Columns.Add(dgvCellImageS2)

            If dt.Columns.Contains(dgvCol.HeaderText) = True OrElse dt2.Columns.Contains(dgvCol.HeaderText) = True Then Continue For
            dt.Columns.Add(dgvCol.HeaderText)
            dt2.Columns.Add(dgvCol.HeaderText)
        Next

        If Not isError Then
            Dim dr As DataRow = dt.NewRow
            Dim dr2 As DataRow = Nothing
            If CountOfSelectedValveTypes = 1 AndAlso SixWayCcvTypeSelected Then
                dr2 = dt2.NewRow
            End If

            For Each dtcol As DataColumn In dt.Columns
                If isError Then
                    dr(dtcol.ColumnName) = 0
                    Continue For
                End If

                Dim stringKvCalc As String = Aldenor.Types.SwString.StrFindInsideDelimiters(dtcol.ColumnName, "=", vbCrLf)
                stringKvCalc = Aldenor.Types.SwString.StrLeftBeforeString(stringKvCalc, " ", stringKvCalc)
                Dim dKvs As Double = 0
                Dim dCv As Double = 0
                Double.TryParse(stringKvCalc, dKvs)
                If dKvs = 0 Then Continue For
                If Current.Units.KvsSameAsFlowUnits Then dKvs = Current.Units.FlowWater.ConvertDisplayToInternal(dKvs)
                Dim dEffDpv As Double
                ' The EU region scales by 100; other regions use (flow / Kvs)² directly. For
                ' example, flow 20 and Kvs 10 give 400 for EU and 4 elsewhere before display
                ' conversion, then the result is rounded to one decimal.
                If Current.Region = DalvirixRegion.EU Then
                    dEffDpv = Current.Units.ConvertPressureForDisplay(100 * ((valveFlow / dKvs) ^ 2))
                Else
                    dEffDpv = Current.Units.ConvertPressureForDisplay(((valveFlow / dKvs) ^ 2))
                End If
                dEffDpv = Math.Round(dEffDpv, 1)
                dr(dtcol.ColumnName) = dEffDpv

                ' Sequence 2 uses only the part in the first valve row of this column, its 60
                ' rating and the sequence 2 flow.
                If CountOfSelectedValveTypes = 1 AndAlso SixWayCcvTypeSelected AndAlso dgvValves.Rows.Count > 0 Then
                    'find CCV type valve to use for sequence 2 calcs
                    Dim dgvr As DataGridViewRow = dgvValves.Rows(0)
                    Dim strPartNumber As String = dgvr.Cells(dtcol.ColumnName).FormattedValue.ToString

                    If strPartNumber.Contains("...") Then  'more than one valve matched this column.  Cannot show a specific sequence
                        dr2(dtcol.ColumnName) = "-"
                    Else
                        ' A part with no such rating leaves its sequence 2 cell empty.
                        dCv = Valves.GetDoubleValueForValve(strPartNumber, "ValveCvRating60")
                        If dCv = 0 Then Continue For
                        Dim dEffDpv2 As Double
                        If Current.Region = DalvirixRegion.EU Then
                            dEffDpv2 = Current.Units.ConvertPressureForDisplay(100 * ((valveFlowS2 / dCv) ^ 2))
                        Else
                            dEffDpv2 = Current.Units.ConvertPressureForDisplay(((valveFlowS2 / dCv) ^ 2))
                        End If
                        dEffDpv2 = Math.Round(dEffDpv2, 1)
                        dr2(dtcol.ColumnName) = dEffDpv2
                    End If
                End If
            Next
            dt.Rows.Add(dr)
            If CountOfSelectedValveTypes = 1 AndAlso SixWayCcvTypeSelected Then
                dt2.Rows.Add(dr2)
            End If
        End If
        ' Bound last so each grid shows its finished row; the second grid is bound only when the
        ' six-way CCV is the only selected type.
        dgvValvesEffectiveDpv.DataSource = dt
        If CountOfSelectedValveTypes = 1 AndAlso SixWayCcvTypeSelected Then dgvValvesEffectiveDpvS2.DataSource = dt2
        IgnoreEffectiveDpv -= 1
    End Sub

    ''' <summary>
    ''' Both sequences start from the valve's stored minimum and maximum. For EPIV, EV and PI6WCCV
    ''' bodies with a nonzero theoretical Kvs, the minimum becomes 100 × (flow / Kvs)²; for example,
    ''' flow 3 and Kvs 1.5 give 400. An unknown body style returns with only the maximums set. The
    ''' sequence 2 minimum uses the sequence 2 flow and is filled in only when PI6WCCV is the sole
    ''' selected type.
    ''' </summary>
    Private Function CalcPressureIndependentDpvRanges(strPartNumber As String) As ValveEffectiveDpvRange
        Dim result As New ValveEffectiveDpvRange
        Dim calcMinDpv As Double = Valves.GetMinDpvForValve(strPartNumber)
        Dim calcMinDpv2 As Double = calcMinDpv
        result.MaxDpvSequence1 = Valves.GetMaxDpvForValve(strPartNumber)
        result.MaxDpvSequence2 = result.MaxDpvSequence1
        Dim dKvs As Double = Valves.GetKvsTheoreticalForValve(strPartNumber)
        Dim bodyStyle As ValveBodyStyle = Valves.GetValveBodyStyleForValve(strPartNumber)
        If bodyStyle = ValveBodyStyle.Unknown Then Return result
        result.ValveBodyStyle = bodyStyle
        Select Case bodyStyle
            Case ValveBodyStyle.EPIV, ValveBodyStyle.EV, ValveBodyStyle.PI6WCCV
                If dKvs <> 0 Then calcMinDpv = 100 * ((Flow / dKvs) ^ 2)
                If bodyStyle = ValveBodyStyle.PI6WCCV AndAlso CountOfSelectedValveTypes = 1 AndAlso dKvs <> 0 Then
                    calcMinDpv2 = 100 * ((FlowS2 / dKvs) ^ 2)
                End If
        End Select
        result.MinDpvSequence1 = calcMinDpv
        If Pi6wccvTypeSelected AndAlso CountOfSelectedValveTypes = 1 Then result.MinDpvSequence2 = calcMinDpv2
        Return result
    End Function

    ''' <summary>
    ''' Resets every valve column to the window colour, clearing any back colour set earlier. It
    ''' uses flow in pressure independent mode and Cv/Kvs otherwise. Recommendations and the product
    ''' family merge run only when the valve table is marked as changed. A zero value returns before
    ''' IncrementDisplayedValveColumn is called.
    ''' </summary>
    Private Sub FindDisplayedColumn()
        For Each dgvCol As DataGridViewColumn In dgvValves.Columns
            dgvCol.DefaultCellStyle.BackColor = SystemColors.Window
        Next
        Dim dKvsValue As Double = 0
        If IsPressureIndependent Then
            dKvsValue = Flow
        Else
            dKvsValue = CvKvs
        End If
        If dKvsValue = 0 Then Return
        If Current.ValveDataTableChanged Then
            FindRecommendedValvesV2(dKvsValue)
            MergeDifferingProductFamilies()
        End If
        IncrementDisplayedValveColumn(0)
    End Sub

End Class
