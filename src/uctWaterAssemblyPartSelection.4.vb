Option Strict On
Option Explicit On

Imports System.Math
Imports Aldenor.Types
Imports Aldenor.Data
Imports Aldenor.Winforms


Partial Public Class uctWaterAssemblyPartSelection
    Inherits DalvirixPartSelector

    Private IgnoreValveSelectionChanged As Boolean

#Region " Cv/Kvs Input Change Routines"
    Private mvarCvInputChangedType As String
    Private mvarCvInputChangedTimer As Timer
    Private mvarCvInputChanged As Boolean

    Private Sub CvInputChanged(ByVal strType As String)
        ' This routine is called a lot from an enter or leave
        ' To prevent multiple calcs from occuring
        ' An enable/timer tick will be used
        ' When an enter/leave occurs, this checks if timer is enabled.  If so it does nothing
        ' Else it calls the Changed routine.  This enables the timer.  If this routine is
        ' called again while timer is enabled, the timer is reset.  Once timer has no input
        ' for more than 1 sec, it will time out and disable itself.

        If IgnoreCvInputChanges Then Return

        ' The timer and its handler are created once, and only on the first call.
        If mvarCvInputChangedTimer Is Nothing Then
            ' Initialize Timer
            mvarCvInputChangedTimer = New Timer()
            mvarCvInputChangedTimer.Interval = 1000
            AddHandler mvarCvInputChangedTimer.Tick, AddressOf CvInputChangedTimer_Tick
        End If

        ' Only the latest type is kept, so an earlier different type called in the same burst is
        ' never run.
        mvarCvInputChangedType = strType

        If mvarCvInputChangedTimer.Enabled Then
            ' Ignore the calls
            mvarCvInputChanged = True
        Else
            ' Enable the timer
            ' When the timer ticks, disable it
            ' Then execute the intended changes
            mvarCvInputChangedTimer.Start()
        End If
    End Sub

    Private Sub CvInputChangedTimer_Tick( _
        ByVal sender As Object, ByVal e As EventArgs)

        ' Every call made while the timer runs sets this flag, which makes the next tick skip. The
        ' action fires on the first tick with no call since the last tick, so 1 to 2 seconds after
        ' the last call.
        If mvarCvInputChanged Then
            ' Dont disable, ignore this tick
            mvarCvInputChanged = False
        Else
            ' Execute the intended
            ' First, disable the timer
            mvarCvInputChangedTimer.Stop()

            ' Then, if the control is supposed to be ignored
            ' Then just return
            If IgnoreCvInputChanges Then Exit Sub

            ' An unknown type does nothing.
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

#End Region

    Private Sub btnCalcFlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcFlow.Click
        ' invoke dpi form
        If CalculationsForm Is Nothing Then
            CalculationsForm = New frmCalculations
            CalculationsForm.Initialize(DalvirixGlobals.Current.Region)
        End If

        ' display the form
        If CalculationsForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtFlow.Text = DalvirixGlobals.Current.Units.ConvertFlowForDisplay( _
                CalculationsForm.Flow, Me.ApplicationMode).ToString("0.00")
        End If

        ' Runs even when the dialog is cancelled.
        CalculateKvCv()
    End Sub

    Private Sub btnCalcDifferentialPressure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcDifferentialPressure.Click
        ' call the flow and differential pressure calculator form

        Dim frmDp As New frmCalcDifferentialPressure

        ' send initial values
        frmDp.Initialize(Me.DifferentialPressure)

        ' call form
        If frmDp.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.DifferentialPressure = frmDp.ConvertedPsi
        End If

        CalculateKvCv()
    End Sub


    ' Valve Body Size Column Changes
    #Region " dgvValves functions "
    ''' <summary>
    ''' The rating is replaced from a lookup, not scaled, so repeated runs with the same pipe size
    ''' give the same result. Rows with no adjustment keep their current rating, and only the first
    ''' match is used.
    ''' </summary>
    Private Sub AdjustValveCvs()
        ' This routine will adjust the Cv/Kvs of each valve based the valve's size
        If Valves Is Nothing Then Exit Sub

        Const VALVE_BODY_STYLE_BUTTERFLY_FLANGE_WAFER As String = "2,7,12"
        ' A new view over the whole table, so any filter on ValveDataView does not limit which
        ' rows are adjusted.
        Dim dtvButterfly As New DataView(Valves.ValveDataView.Table)
        dtvButterfly.RowFilter = "ValveBodyStyle IN (" & VALVE_BODY_STYLE_BUTTERFLY_FLANGE_WAFER & ")"

        Dim strSql As String = "SELECT * FROM ValveCvAdjustment"
        Dim strError As String = String.Empty
        Dim dtbAdjustment As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "ValveCvAdjustments", strError)
        ' A failed query leaves every rating unchanged.
        If strError <> String.Empty Then Return

        Dim intPipeSize As Integer = -1
        ' "-1" means no pipe size is selected. In steam mode each valve's own body size is always
        ' used.
        If cbxPipeSize.SelectedIndex >= 0 AndAlso cbxPipeSize.SelectedValue.ToString <> "-1" AndAlso _
            Not Me.ApplicationMode = ValveApplicationMode.Steam Then
            intPipeSize = CInt(cbxPipeSize.SelectedValue)
        End If

        For Each drvButterfly As DataRowView In dtvButterfly
            Dim drButterfly As DataRow = drvButterfly.Row
            Dim strPartNumber As String = SwDataRow.GetStringValue(drButterfly, "MfgPartNumber", "", "")
            ' get the pipe size
            ' user selected pipe size
            Dim intSize As Integer = 0

            If intPipeSize = -1 Then
                intSize = SwDataRow.GetIntegerValue(drButterfly, "ValveBodySize", 0, 0)
            Else
                ' get pipe size from pipe sizing
                intSize = intPipeSize
            End If
            ' find value in adjustment table
            Dim adjustedCv() As DataRow = dtbAdjustment.Select("ValveMfgPartNumber = '" & strPartNumber.Replace("'", "''") & "' AND PipeSize = " & intSize)
            If adjustedCv.Length = 0 Then
                ' part number not found
            Else
                ' Writes into the shared valve table, so every view over it sees the new rating.
                drButterfly.Item("ValveCvRating") = adjustedCv(0).Item("AdjustedCv")
            End If
        Next
    End Sub
    Private Sub dgvValves_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvValves.CellFormatting
        ' valve link column
        ' the url contained in the cell is embedded in brackets like this: [url]
        ' so this function strips the url out of the brackets for the link
        ' if the url is blank, then the description is checked, and marked property url if exist
        ' for example: [HD/HDU]
        ' if the description is blank for the host of reasons, then just indicate HD/HDU
        If e.RowIndex < 0 Then Exit Sub

        Const URL_LINK_START As String = "["
        Const URL_LINK_END As String = "]"
        ' DirectCast needs a text box cell, and CreateValveGroupColumn builds only those.
        Dim cell As DataGridViewTextBoxCell = DirectCast( _
            dgvValves.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewTextBoxCell)
        Dim blnLink As Boolean = False
        ' Only values containing a comma are treated as links. The URL is the text inside the
        ' brackets.
        If Not e.Value Is Nothing AndAlso e.Value.ToString.Contains(",") Then
            Dim strUrl As String = Aldenor.Types.SwString.StrFindInsideDelimiters( _
                e.Value.ToString, URL_LINK_START, URL_LINK_END)
            ' if no url, then check the description parameter
            If strUrl = String.Empty Then
                ' could be the entire description - ie. [HD/HDU]
                ' if no zero value, indicate link parameter not configured
                ' [HD/HDU Link]
                ' else indicate "key" (default = "-")
                If e.Value.ToString.Contains("HDU") Then
                    e.Value = "HD/HDU"
                Else
                    e.Value = DalvirixTable.SelectText
                End If
            Else
                e.Value = strUrl
            End If
            blnLink = True
        End If
        Dim dtbValves As DataTable = DirectCast(dgvValves.DataSource, DataTable)

        If Not e.Value Is Nothing AndAlso blnLink Then DalvirixDataGridView.FormatLinkCell(cell)
    End Sub
    Private Sub ValveDataView_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadValveGroups()
    End Sub
    Private Sub LoadValveGroups()
        ' A non-zero counter suppresses reloading.
        If IgnoreValveGroup <> 0 Then Exit Sub

        Dim timStart As System.DateTime = System.DateTime.Now
        Debug.WriteLine(timStart.ToLongTimeString & ": Load Valve Groups")

        dgvValvesGroup.SuspendLayout()

        Dim dtbGroups As DataTable = Valves.GetValvesByGroup( _
            DalvirixGlobals.Current.Region, True, Me.IsPressureIndependent, Me.ValveBodySizeProperty, Me.UseCv60)

        ' A separate copy for the header grid, so the two grids do not share one table.
        Dim dtbHeaderGroups As DataTable = New DataView(dtbGroups).ToTable
        ' Both grids are unbound before their columns change.
        dgvValvesGroup.DataSource = Nothing
        dgvValves.DataSource = Nothing
        ' The first 6 group-table columns are not valve columns. Valve columns start at index 6
        ' here and in every recommendation search.
        Dim intGColumn As Integer = 6
        Dim intVColumn As Integer = -1
        ' Merges the grid columns with the group-table columns as two ordered lists. CompareColums
        ' decides the step: on 0 both advance, on 1 the new column is inserted at the current
        ' index and the old one is compared again on the next pass, and on -1 only the grid column
        ' advances and is hidden.
        While intVColumn < dgvValves.Columns.Count - 1
            intVColumn += 1
            Dim dgcValveColumn As DataGridViewColumn = dgvValves.Columns(intVColumn)
            If intGColumn >= dtbGroups.Columns.Count Then
                dgcValveColumn.Visible = False
                Continue While
            End If
            ' A column whose header contains "Flow" is shown only in pressure-independent mode,
            ' and every other column only outside it. A skipped column does not use up a group
            ' column.
            If Me.IsPressureIndependent <> dgcValveColumn.HeaderText.Contains("Flow") Then
                dgcValveColumn.Visible = False
                Continue While
            End If

            Dim dcGroups As DataColumn = dtbGroups.Columns(intGColumn)
            Dim strGColumn As String = dtbGroups.Columns(intGColumn).ColumnName
            Select Case Valves.CompareColumns( _
                    dgcValveColumn.Tag.ToString, _
                    dcGroups.Caption, _
                    DalvirixGlobals.Current.Region)
                Case 0 ' these columns are equal
                    dgcValveColumn.Visible = True
                    intGColumn += 1
                Case 1 ' valve column occurs in database column but not in grid column
                    Dim dgcGroupColumn As DataGridViewTextBoxColumn = CreateValveGroupColumn(dcGroups)
                    dgcGroupColumn.Visible = True
                    dgvValves.Columns.Insert(intVColumn, dgcGroupColumn)
                    intGColumn += 1
                Case -1 'valve column does not occur in the database column
                    dgcValveColumn.Visible = False
            End Select
        End While
        ' Group columns left after the merge are appended at the end.
        If intGColumn < dtbGroups.Columns.Count Then
            For intRemainCol As Integer = intGColumn To dtbGroups.Columns.Count - 1
                Dim dcGroupColumn As DataColumn = dtbGroups.Columns(intRemainCol)
                Dim dgcValveColumn As DataGridViewTextBoxColumn = CreateValveGroupColumn(dcGroupColumn)
                dgcValveColumn.Visible = True
                dgvValves.Columns.Add(dgcValveColumn)
            Next
        End If
        ' Suppresses selection-changed handling while the grids rebind.
        IgnoreValveSelectionChanged = True
        dgvValvesGroup.DataSource = dtbHeaderGroups
        dgvValves.DataSource = dtbGroups
        IgnoreValveSelectionChanged = False


        ' size both valves
        ' first, get verticle scroll bars
        Dim dgsVert As ScrollBar = Nothing
        For Each ctlControl As Control In dgvValves.Controls
            If TypeOf ctlControl Is ScrollBar Then
                dgsVert = DirectCast(ctlControl, ScrollBar)
                ' Without a visible vertical scroll bar found here, the full grid width is used.
                If dgsVert.AccessibleName.Contains("Vertical") Then Exit For
                dgsVert = Nothing
            End If
        Next

        ' now size the data grid
        Dim intVertWidth As Integer = dgvValves.Width
        If Not dgsVert Is Nothing AndAlso dgsVert.Visible Then
            intVertWidth -= dgsVert.Width
        End If
        ' Matches the valve grid's usable width so the effective-Dp columns line up.
        dgvValvesEffectiveDpv.Width = intVertWidth


        ' now equalize the column widths
        Dim dblBarWidth As Double = intVertWidth / 3
        For Each dgcColumn As DataGridViewColumn In dgvValves.Columns
            dgcColumn.Width = CInt(dblBarWidth)
        Next


        dgvValvesGroup.ResumeLayout()
        dgvValves.Refresh()

        ' Order matters. FindDisplayedColumn hides the columns that are not recommended, and
        ' CalculateEffectiveDpv then builds columns only for the ones still visible.
        FindDisplayedColumn()
        CalculateEffectiveDpv()
        IncrementDisplayedValveColumn(0)

        If dgvValves.SelectedCells.Count > 0 Then
            dgvValves.SelectedCells(0).Selected = False
        End If

        timStart = System.DateTime.Now
        Debug.WriteLine(timStart.ToLongTimeString & ": Finish Load Valve Groups")
    End Sub
    Private Function CreateValveGroupColumn(ByVal groupCol As DataColumn) As DataGridViewTextBoxColumn
        Dim dgcGroupColumn As New DataGridViewTextBoxColumn
        With dgcGroupColumn
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .HeaderText = groupCol.ColumnName
            .Resizable = DataGridViewTriState.False
            .DataPropertyName = groupCol.ColumnName
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.WrapMode = DataGridViewTriState.True
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Name = groupCol.ColumnName
            .Tag = groupCol.Caption
        End With
        Return dgcGroupColumn
    End Function
    ''' <summary>
    ''' The counter guards against re-entry and is decremented on both exits.
    ''' </summary>
    Private Sub CalculateEffectiveDpv()
        If IgnoreEffectiveDpv <> 0 Then Exit Sub
        lblEffectiveDpv.Text = DalvirixTextTranslations.GetText("lblEffectiveDpv", "") & " (" & DalvirixGlobals.Current.PressureUnitsText & "):"
        If Me.IsButterflyValveTypeOnlyAm Then
            lblEffectiveDpv.Text = "Velocity (" & _
                DalvirixGlobals.Current.Units.Velocity.DisplayUnit.ToString & "):"
        End If
        IgnoreEffectiveDpv += 1

        ' clear out the existing columns
        Me.dgvValvesEffectiveDpv.Columns.Clear()
        Dim blnPressureInputReadOnly As Boolean = Me.IsButterflyValveTypeOnlyAm
        If Me.ApplicationMode <> ValveApplicationMode.Water Then
            blnPressureInputReadOnly = True
        ElseIf Me.Flow = 0 OrElse Me.CvKvs = 0 Then
            blnPressureInputReadOnly = True
        End If
        ' AndAlso binds tighter than OrElse. Outside water mode the grid is always cleared. In
        ' water mode it is cleared only for a non-butterfly case with zero flow or zero Cv/Kvs.
        ' Butterfly-only AM keeps going but gets just the velocity row.
        If blnPressureInputReadOnly AndAlso Not Me.IsButterflyValveTypeOnlyAm OrElse _
            (Me.ApplicationMode <> ValveApplicationMode.Water) Then
            Me.dgvValvesEffectiveDpv.DataSource = Nothing
            IgnoreEffectiveDpv -= 1
            Exit Sub
        End If

        ' all we are doing here is created the denominators for each column
        Dim dtbEffectiveDpv As New DataTable
        Dim dgtTextColumn As DataGridViewTextBoxColumn
        For Each dgvColumn As DataGridViewColumn In dgvValves.Columns
            ' if the column is not visible, then continue
            If Not dgvColumn.Visible Then Continue For
            ' create a matching column for the effective dpv grid
            dgtTextColumn = New DataGridViewTextBoxColumn
            dgtTextColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            dgtTextColumn.Width = dgvColumn.Width
            dgtTextColumn.DataPropertyName = dgvColumn.HeaderText
            Me.dgvValvesEffectiveDpv.Columns.Add(dgtTextColumn)
            ' create a non-visible column for the data table - it instantiates
            ' the denominators for centering the Dp value
            If dtbEffectiveDpv.Columns.Contains(dgvColumn.HeaderText) Then Continue For
            dtbEffectiveDpv.Columns.Add(dgvColumn.HeaderText)
        Next

        Dim dblFlow As Double = Me.Flow
        Dim dtrdpv As DataRow
        Dim dtcdpv As DataColumn

        If Not blnPressureInputReadOnly Then
            dtrdpv = dtbEffectiveDpv.NewRow
            For Each dtcdpv In dtbEffectiveDpv.Columns
                If blnPressureInputReadOnly Then
                    ' this part is never called
                    ' design philosophy change
                    dtrdpv(dtcdpv.ColumnName) = 0
                Else
                    Const RE_CV As String = "="
                    Const RE_KVS As String = vbCrLf
                    Dim strCvKvs As String = SwString.StrFindInsideDelimiters(dtcdpv.ColumnName, RE_CV, RE_KVS)
                    Dim dblCvKvs As Double = 0
                    Double.TryParse(strCvKvs, dblCvKvs)
                    ' A header with no value that can be parsed is skipped. This leaves its cell
                    ' blank and avoids a division by zero.
                    If dblCvKvs = 0 Then Continue For

                    ' convert to si unit
                    dblCvKvs = DalvirixGlobals.Current.Units.ConvertFlowCoefficientForInternal(dblCvKvs)
                    ' Pressure drop is (Q / Kv)^2 in internal units, converted after the
                    ' calculation. For example, Q 10 and Kv 5 give 4 before conversion and
                    ' rounding.
                    Dim dblDp As Double = DalvirixGlobals.Current.Units.ConvertPressureForDisplay((dblFlow / dblCvKvs) ^ 2)
                    dblDp = System.Math.Round(dblDp, 1)
                    dtrdpv(dtcdpv.ColumnName) = dblDp
                End If
            Next
            dtbEffectiveDpv.Rows.Add(dtrdpv)
        End If

        ' velocity row
        If Me.IsButterflyValveTypeOnlyAm Then
            Dim drVelocity As DataRow = dtbEffectiveDpv.NewRow
            For Each dtcVelocity As DataColumn In dtbEffectiveDpv.Columns
                ' equation for velocity for water is
                ' V = 0.4085Q / (D^2)
                ' where V = velocity (ft/sec)
                '       Q = flow (gpm)
                '       D = inside pipe diameter (in)
                Dim dblSize As Double = WaterValveGrid.GetPipeSizeFromColumnName(dtcVelocity.ColumnName)
                ' ^ binds before / so this is 0.4085 * Q / D^2. For example, 100 gpm in a 4 in
                ' pipe gives 0.4085 * 100 / 16 = 2.55, shown as 2.6. A size of zero gives a Double
                ' infinity, not an exception.
                Dim dblVelocity As Double = 0.4085 * dblFlow / dblSize ^ 2
                ' convert to client unit
                dblVelocity = DalvirixGlobals.Current.Units.ConvertVelocityForDisplay(dblVelocity)
                drVelocity(dtcVelocity.ColumnName) = System.Math.Round(dblVelocity, 1)
            Next
            dtbEffectiveDpv.Rows.Add(drVelocity)
        End If
        Me.dgvValvesEffectiveDpv.DataSource = dtbEffectiveDpv

        IgnoreEffectiveDpv -= 1

    End Sub
    Private Sub FindDisplayedColumn()
        Dim dtrVisible As DataGridViewColumn
        ' Clears the old column highlight before a new search.
        For Each dtrVisible In dgvValves.Columns
            dtrVisible.DefaultCellStyle.BackColor = SystemColors.Window
        Next
        Dim dblCvKvs As Double = 0.0
        ' Cv/Kvs drives pressure-dependent sizing except for butterfly-only water, and flow drives
        ' the rest. A zero value returns before any hiding or highlighting.
        If Not Me.IsPressureIndependent AndAlso _
            (Not Me.IsButterflyValveTypeOnlyAm OrElse Me.ApplicationMode <> ValveApplicationMode.Water) Then
            dblCvKvs = CvKvs
        Else
            dblCvKvs = Me.Flow
        End If

        If dblCvKvs = 0.0 Then Exit Sub

        With ValveGrid()
            .IsPressureIndependent = IsPressureIndependent : .ApplicationMode = ApplicationMode
            .Flow = Flow : .CvKvs = CvKvs : .PipeSize = PipeSize
            .FindRecommendedValves(dblCvKvs)
        End With
        IncrementDisplayedValveColumn(0)
    End Sub

    ''' <summary>
    ''' The shared valve grid steps (WaterValveGrid) on this selector's grids.
    ''' </summary>
    Private Function ValveGrid() As WaterValveGrid
        Return New WaterValveGrid With {.dgvValves = dgvValves, .dgvValvesEffectiveDpv = dgvValvesEffectiveDpv,
            .btnPreviousValveColumn = btnPreviousValveColumn, .btnNextValveColumn = btnNextValveColumn, .Valves = Valves}
    End Function

    Private Sub IncrementDisplayedValveColumn(ByVal intAmount As Integer)
        ValveGrid().IncrementDisplayedValveColumn(intAmount)
    End Sub

    Private Sub dgvValves_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles dgvValves.Scroll
        ' Only vertical scrolling is mirrored into the group grid.
        If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then dgvValvesGroup.FirstDisplayedScrollingRowIndex = dgvValves.FirstDisplayedScrollingRowIndex
    End Sub

    Private Sub btnPreviousValveColumn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreviousValveColumn.Click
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
        IncrementDisplayedValveColumn(0)
        If Not IgnoreValveSelectionChanged Then LoadActuators()
    End Sub

    Private Sub dgvValves_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvValves.CellClick
        If ValveGrid().ValveCellClick(e, SelectedValveMfgPartNumber) Then
            CalculateEffectiveDpv()
            LoadActuators()
        End If
    End Sub


#End Region

End Class

''' <summary>
''' The valve grid steps uctWaterAssemblyPartSelection, V2 and V3 share: paging
''' the size columns, colouring the recommended sizes and picking a part inside a linked cell. Each
''' selector fills a new instance with its grids (ValveGrid) and, for the recommendation, its inputs.
''' </summary>
Friend Class WaterValveGrid
    Public dgvValves, dgvValvesEffectiveDpv As DataGridView
    Public btnPreviousValveColumn, btnNextValveColumn As System.Windows.Forms.Button
    Public Valves As ValveTable
    Public IsPressureIndependent As Boolean
    Public ApplicationMode As ValveApplicationMode
    Public Flow, CvKvs As Double
    Public PipeSize As String

    Public Sub FindRecommendedValves(ByVal dblValue As Double)
        ' for pressure independent,
        ' AM find the first group in which the value is less than the flow
        ' EU want a value (all groups above) but the groups must exist

        ' now get the flow per set list (use globals)
        ' the first valve to specify EU is BAS type (kvs)
        ' so for pressure dependent, we need to locate the
        ' views are cool because they inherit underlying table relation
        Dim drvGroup As DataGridViewRow
        Dim drGroup As DataRow

        For Each drvGroup In dgvValves.Rows
            drGroup = DirectCast(drvGroup.DataBoundItem, DataRowView).Row
            If Me.IsPressureIndependent Then
                ' this is for any type PI
                If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
                    FindRecommendedAmPressureIndependent(drGroup, drvGroup)
                Else
                    ' Non-AM pressure-independent sizing always highlights only the first visible
                    ' column, and it returns before CenterRecommendColumn.
                    Dim dgcFirstValve As DataGridViewColumn = dgvValves.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
                    If dgcFirstValve Is Nothing Then Exit For
                    dgcFirstValve.DefaultCellStyle.BackColor = Drawing.Color.LightGreen
                    Exit Sub
                End If
            Else
                If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
                    FindRecommendedAmValves(drGroup, drvGroup)
                Else
                    FindRecommendedEuValves(drGroup, drvGroup)
                End If
            End If

        Next

        ' take care of empty columns
        If Not Me.IsPressureIndependent Then
            Dim dgc As DataGridViewColumn
            For Each dgc In dgvValves.Columns
                ' if the column is not visible, just skip it
                If Not dgc.Visible Then Continue For

                ' see if there is a back color
                Dim isColored As Boolean = False
                Dim cell As DataGridViewCell
                Dim drv As DataGridViewRow
                For Each drv In dgvValves.Rows
                    cell = drv.Cells(dgc.Name)
                    If cell.Style.BackColor <> Drawing.Color.Empty Then
                        isColored = True
                    Else
                        ' while we are looking at this, blank out the cells that are not recommended
                        If Not cell.Value Is Nothing AndAlso cell.Value.ToString <> String.Empty Then
                            cell.Value = String.Empty
                        End If
                    End If
                Next

                ' set the visibility of the column
                dgc.Visible = isColored
            Next
        End If
        CenterRecommendColumn()
    End Sub
    Private Sub FindRecommendedAmPressureIndependent(ByVal drGroup As DataRow, ByVal drvGroup As DataGridViewRow)
        If Me.Flow = 0 Then Exit Sub

        Dim dblFlow As Double = Me.Flow
        Dim strBackColor As String = String.Empty
        Dim col As Integer = drGroup.Table.Columns.Count - 1
        ' Scans from the highest column down and stops at the first column whose flow is below the
        ' demand. The last non-empty column seen is the smallest that still covers the flow. For
        ' example, column flows 5,10,20 and a flow of 8 highlight the 10 column.
        While col >= 6
            Dim strColumnCaption As String = drGroup.Table.Columns(col).ColumnName
            Dim dblFlowPerSec As Double = DalvirixGlobals.Current.Units.ConvertFlowForInternal( _
                Valves.GetValueFromHeaderText(strColumnCaption), ValveApplicationMode.PressureIndependent)
            If dblFlowPerSec >= dblFlow Then
                If drGroup(col).ToString <> String.Empty Then strBackColor = strColumnCaption
            Else
                Exit While
            End If
            col -= 1
        End While
        If strBackColor <> String.Empty Then
            drvGroup.Cells(strBackColor).Style.BackColor = Drawing.Color.LightGreen
        End If
    End Sub
    Private Sub FindRecommendedAmValves(ByVal drGroup As DataRow, ByVal drvGroup As DataGridViewRow)
        ' for pressure dependent,
        ' AM want 2 butterfly valves
        ' EU want traditional
        Dim listRecommended As New List(Of String)
        ' Modes other than water and steam get no recommendation.
        If drGroup("ValveBodyStyleText").ToString = "BFV" AndAlso _
            Me.ApplicationMode = ValveApplicationMode.Water Then
            ' get the first 2 butterflies that are >= flow
            listRecommended = FindRecommendedButterflyValves(drGroup)
        ElseIf Me.ApplicationMode = ValveApplicationMode.Water Then
            listRecommended = FindRecommendedWaterValves(drGroup)
        ElseIf Me.ApplicationMode = ValveApplicationMode.Steam Then
            listRecommended = FindRecommendedSteamValves(drGroup)
        End If

        For Each strBackColor As String In listRecommended
            drvGroup.Cells(strBackColor).Style.BackColor = Drawing.Color.LightGreen
        Next
    End Sub
    Private Function FindRecommendedButterflyValves(ByVal drGroup As DataRow) As List(Of String)
        Dim listRecommended As New List(Of String)
        If Flow = 0.0 Then Return listRecommended

        ' HD and SHP always are recommended, find lowest values that is greater than flow
        ' remember that the table is already sorted, so just find the first alphabetical match
        Const BUTTERFLY_TYPE_HD As String = "HD"
        Const BUTTERFLY_TYPE_SHP As String = "SHP"
        Dim strBftNames() As String = New String() {BUTTERFLY_TYPE_HD, BUTTERFLY_TYPE_SHP}
        Dim strBftType As String
        For Each strBftType In strBftNames
            ' Flow uses the invariant culture so the filter expression always gets a dot decimal.
            ' If HD has no row, SHP is still looked up.
            Dim drBftTable() As DataRow = DalvirixButterflyTable.ButterflyTable.Select("ButterflyType = '" & strBftType & "' AND Flow >= " & Flow.ToString(System.Globalization.CultureInfo.InvariantCulture))
            ' row butterfly table must exist - opened file should be valid
            If drBftTable.Length = 0 Then Continue For
            Dim dblSize As Double = DalvirixCalculations.ParseSize(drBftTable(0).Item("PipeSizeText").ToString)

            ' go through all the columns - find the columns values that match the butterfly valve type
            Dim intRecBtrType As Integer = 0
            For col As Integer = 6 To drGroup.Table.Columns.Count - 1
                Dim strCol As String = drGroup.Table.Columns(col).ColumnName
                ' Contains means a cell such as "HD/HDU" matches HD. At most 2 columns per type
                ' are taken, each at or above the butterfly table's pipe size.
                If Not drGroup.Item(strCol).ToString.Contains(strBftType) OrElse _
                    GetPipeSizeFromColumnName(strCol) < dblSize Then Continue For

                ' if we are here, then we can get the column name
                listRecommended.Add(strCol)

                ' increment the recommended valves - stop after 2
                intRecBtrType += 1
                If intRecBtrType = 2 Then Exit For
            Next
        Next

        Return listRecommended

    End Function
    Private Function FindRecommendedWaterValves(ByVal drGroup As DataRow) As List(Of String)
        Dim listBeforeValves As New List(Of String)
        Dim listAfterValves As New List(Of String)
        Dim listRecommended As New List(Of String)
        ' find all valves less than Cv/Kvs - to print them
        Dim dblCvKvs As Double = CvKvs
        For col As Integer = 0 To drGroup.Table.Columns.Count - 1
            If col < 6 Then Continue For
            Dim strCurrentCol As String = drGroup.Table.Columns(col).ColumnName
            If drGroup.Item(col).ToString = String.Empty Then
                Continue For
            ElseIf Valves.GetValueFromHeaderText(strCurrentCol) < dblCvKvs Then
                ' Keeps only the columns holding the largest value below Cv/Kvs, with equal values
                ' piling up. For example, values 4,6,6,10,10,16 with Cv/Kvs 8 give before {6,6}
                ' and after {10,10}. This relies on the columns being in ascending order.
                If listBeforeValves.Count > 0 Then
                    If Valves.GetValueFromHeaderText(listBeforeValves(0)) < _
                        Valves.GetValueFromHeaderText(strCurrentCol) Then listBeforeValves.Clear()
                End If
                listBeforeValves.Add(strCurrentCol)

            Else
                ' now we need to find all the valves which have equal values greater than the flow
                listAfterValves.Add(strCurrentCol)
                col += 1
                ' Collects the run of columns right after the first one at or above Cv/Kvs that
                ' share its header value. An empty cell or a different value ends the run.
                While col < drGroup.Table.Columns.Count
                    Dim strCurrentCol2 As String = drGroup.Table.Columns(col).ColumnName
                    If drGroup.Item(col).ToString <> String.Empty AndAlso _
                        Valves.GetValueFromHeaderText(strCurrentCol) = _
                        Valves.GetValueFromHeaderText(strCurrentCol2) Then
                        listAfterValves.Add(strCurrentCol2)
                    Else
                        Exit For
                    End If
                    col += 1
                End While
                Exit For
            End If
        Next
        listRecommended.AddRange(listBeforeValves)
        listRecommended.AddRange(listAfterValves)
        Return listRecommended
    End Function
    Private Function FindRecommendedSteamValves(ByVal drGroup As DataRow) As List(Of String)
        Dim listRecommended As New List(Of String)
        Dim listAfterValves As New List(Of String)
        Dim dblCvKvs As Double = CvKvs
        Dim dblPipeSize As Double = DalvirixCalculations.ParseSize(Me.PipeSize)
        For col As Integer = 0 To drGroup.Table.Columns.Count - 1
            If col < 6 Then Continue For
            Dim strCurrentCol As String = drGroup.Table.Columns(col).ColumnName
            If drGroup.Item(col).ToString = String.Empty Then
                Continue For
            End If

            Dim dblCvKvsValve As Double = Valves.GetValueFromHeaderText(strCurrentCol)
            ' if pipe size is zero, then user did not select an operating condition, so just use cv kvs
            ' else, adjust the value
            If dblPipeSize > 0 Then
                Dim dblValveSize As Double = GetPipeSizeFromColumnName(strCurrentCol)
                dblCvKvsValve = (DalvirixCalculations.SteamPipingCorrectionFactor(dblCvKvsValve, dblPipeSize, dblValveSize) * dblCvKvsValve)
            End If
            If dblCvKvsValve < dblCvKvs Then
                Continue For
            Else
                ' add the current column so that it shows first
                listAfterValves.Add(strCurrentCol)
                col += 1
                While col < drGroup.Table.Columns.Count
                    Dim strCurrentCol2 As String = drGroup.Table.Columns(col).ColumnName
                    If drGroup.Item(col).ToString <> String.Empty AndAlso _
                        Valves.GetValueFromHeaderText(strCurrentCol) = _
                        Valves.GetValueFromHeaderText(strCurrentCol2) Then
                        listAfterValves.Add(strCurrentCol2)
                    Else
                        Exit For
                    End If
                    col += 1
                End While
                Exit For
            End If
        Next
        listRecommended.AddRange(listAfterValves)
        Return listRecommended
    End Function
    Private Sub FindRecommendedEuValves(ByVal drGroup As DataRow, ByVal drvGroup As DataGridViewRow)
        ' Traditional Kvs sizing: the sizes next to the required Kvs in this group, below and above.
        For Each strBackColor As String In FindRecommendedWaterValves(drGroup)
            drvGroup.Cells(strBackColor).Style.BackColor = Drawing.Color.LightGreen
        Next
    End Sub
    Public Sub CenterRecommendColumn()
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

        Dim lstVisible As List(Of DataGridViewColumn) = VisibleColumns()
        Dim dgcFirst As DataGridViewColumn = lstVisible.FirstOrDefault
        Dim dgcPrevious = lstVisible.LastOrDefault(Function(c) c.Index < dgcCenter.Index)
        ' This scrolls so the visible column just before the centre is the first one shown,
        ' keeping one column of context on the left. It is done only when at least four columns
        ' are visible and the centre is not already first.
        If lstVisible.Count >= 4 AndAlso Not dgcCenter.Equals(dgcFirst) AndAlso Not dgcPrevious.Equals(dgcCenter) Then
            FirstDisplayedColumnIndex = dgcPrevious.Index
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
    Public Shared Function GetPipeSizeFromColumnName(ByVal strColumnName As String) As Double
        Dim strText As String = strColumnName.Split(New String() {vbCrLf}, StringSplitOptions.None)(1).Trim
        ' The header must hold two lines split by a CR/LF pair, with the size on the second line.
        ' A header without that line break makes the index 1 throw.
        Return DalvirixCalculations.ParseSize(strText)
    End Function

    ' Mono's grid starts its view at this field, and its FirstDisplayedScrollingColumnIndex and
    ' HorizontalScrollingOffset setters only store the value. .NET has no such field.
    Private Shared ReadOnly fiFirstColIndex As Reflection.FieldInfo = GetType(DataGridView).GetField("first_col_index", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

    Private Function VisibleColumns() As List(Of DataGridViewColumn)
        Return dgvValves.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).ToList
    End Function

    ''' <summary>
    ''' The first column in view. Under Mono it is read from the view's own field, which the arrow
    ''' keys move too, and taken on to the first visible column at or after it (the first visible
    ''' column when none follows), as .NET never gives a hidden one. Setting it moves the view.
    ''' </summary>
    Private Property FirstDisplayedColumnIndex As Integer
        Get
            If fiFirstColIndex Is Nothing Then Return dgvValves.FirstDisplayedScrollingColumnIndex
            Dim lstVisible As List(Of DataGridViewColumn) = VisibleColumns()
            Dim intFirst As Integer = CInt(fiFirstColIndex.GetValue(dgvValves))
            Dim dgc As DataGridViewColumn = If(lstVisible.FirstOrDefault(Function(c) c.Index >= intFirst), lstVisible.FirstOrDefault)
            Return If(dgc Is Nothing, -1, dgc.Index)
        End Get
        Set(value As Integer)
            dgvValves.FirstDisplayedScrollingColumnIndex = value
            If fiFirstColIndex Is Nothing Then Return
            fiFirstColIndex.SetValue(dgvValves, value)
            dgvValves.Refresh()
        End Set
    End Property

    Public Sub IncrementDisplayedValveColumn(ByVal intAmount As Integer)
        Dim blnTimeToStop As Boolean = False
        Dim iColIndex As Integer = FirstDisplayedColumnIndex

        If iColIndex > -1 Then
            Do
                ' This steps by the given amount and skips hidden columns. Stepping below the first
                ' column does not scroll, and it disables the previous button instead.
                iColIndex += intAmount
            Loop While iColIndex >= 0 AndAlso Not dgvValves.Columns.Item(iColIndex).Visible

            If iColIndex >= 0 Then
                FirstDisplayedColumnIndex = iColIndex
            Else
                blnTimeToStop = True
            End If
        End If

        Dim lstVisible As List(Of DataGridViewColumn) = VisibleColumns()
        Dim intFirst As Integer = FirstDisplayedColumnIndex
        If dgvValvesEffectiveDpv.Enabled And Not dgvValvesEffectiveDpv.DataSource Is Nothing Then
            dgvValvesEffectiveDpv.HorizontalScrollingOffset = dgvValves.HorizontalScrollingOffset
            ' Its columns are the visible valve columns, so under Mono it starts at as many as lie before the view.
            If fiFirstColIndex IsNot Nothing Then fiFirstColIndex.SetValue(dgvValvesEffectiveDpv, lstVisible.FindAll(Function(c) c.Index < intFirst).Count) : dgvValvesEffectiveDpv.Refresh()
        End If

        btnPreviousValveColumn.Enabled = lstVisible.Count > 0 AndAlso intFirst > lstVisible(0).Index AndAlso Not blnTimeToStop
        Dim dgvc As DataGridViewColumn = lstVisible.LastOrDefault
        ' The next button stays enabled only while the last visible column is not on screen. Its
        ' place in the view is read, as Mono's Displayed stays set on columns past the right edge.
        Dim rctLast As Rectangle = If(dgvc Is Nothing, Rectangle.Empty, dgvValves.GetColumnDisplayRectangle(dgvc.Index, True))
        btnNextValveColumn.Enabled = Not dgvc Is Nothing AndAlso (rctLast.Width = 0 OrElse rctLast.X >= dgvValves.DisplayRectangle.Width)
    End Sub

    ''' <summary>
    ''' The valve grid's CellClick: opens the data sheet under the hand cursor, or lets the user pick
    ''' one part of a linked cell. True means the cell changed, so the caller recalculates the
    ''' effective Dpv and reloads the actuators.
    ''' </summary>
    Public Function ValveCellClick(ByVal e As DataGridViewCellEventArgs, ByVal SelectedValveMfgPartNumber As String) As Boolean
        If e.RowIndex < 0 Then Return False
        Dim dgvc As DataGridViewTextBoxCell = CType(dgvValves.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewTextBoxCell)

        If dgvValves.Cursor.Equals(Cursors.Hand) Then
            Dim strPdfSheet As String = Valves.GetDataSheetForValve(SelectedValveMfgPartNumber)
            If strPdfSheet <> String.Empty Then
                DalvirixGlobals.Current.ShowPdfFile(strPdfSheet)
            End If
        ElseIf Not (dgvc.Style.Font Is Nothing) Then
            If Not dgvc.Style.Font.Underline Then
                Return False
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

            ' The caller recalculates even when the dialog returns no part number.
            Return True
        End If
        Return False
    End Function

End Class
