Imports Aldenor.Dalvirix

''' <summary>
''' The water/steam/pressure independent selector as a user runs it: inputs typed, the valve and
''' actuator grids clicked, the assembly added to the schedule.
''' </summary>
<Collection("Program")>
Public Class WaterTests

    ''' <summary>Types the inputs and waits for the selector's one-second input timer.</summary>
    Private Shared Sub Enter(sel As uctWaterAssemblyPartSelectionV3, mode As ValveApplicationMode, strFlow As String, strDp As String, Optional strKvs As String = Nothing)
        ' The mode is set first so that the boxes filled next belong to that mode's layout. A Kvs
        ' is typed only when one is given; otherwise the selector computes it.
        sel.ApplicationMode = mode
        Find(Of TextBox)(sel, "txtFlow").Text = strFlow
        Find(Of TextBox)(sel, "txtDiffPressure").Text = strDp
        If strKvs IsNot Nothing Then Find(Of TextBox)(sel, "txtCv").Text = strKvs
        ' Pumps the message loop for 4.6 s, well past the one-second timer, so the tick and the
        ' recalculation it starts have run before the caller asserts. The short sleep keeps the
        ' wait from spinning.
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < 4600
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        ThrowUiError()
    End Sub

    ''' <summary>Clicks the first valve cell that lists actuators, then the first actuator.</summary>
    Private Shared Sub ChooseFirst(sel As uctWaterAssemblyPartSelectionV3)
        Dim dgvValves As DataGridView = Find(Of DataGridView)(sel, "dgvValves")
        Dim dgvActuators As DataGridView = Find(Of DataGridView)(sel, "dgvActuators")
        ' Skips empty cells and any cell whose text holds a comma. Stops at the first cell that
        ' both picks a valve and fills the actuator grid.
        For Each cell As DataGridViewCell In dgvValves.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell))
            If cell.Value Is Nothing OrElse cell.Value.ToString = String.Empty OrElse cell.Value.ToString.Contains(",") Then Continue For
            ' Setting CurrentCell stands in for a click. DoEvents lets the selection handlers set
            ' the valve part number and the actuators before the check.
            dgvValves.CurrentCell = cell
            Application.DoEvents()
            If sel.SelectedValveMfgPartNumber <> String.Empty AndAlso dgvActuators.Rows.Count > 0 Then Exit For
        Next
        ' If no cell produced actuators, Rows(0) throws here and the test fails on this line.
        dgvActuators.CurrentCell = dgvActuators.Rows(0).Cells(0)
        Application.DoEvents()
        ThrowUiError()
    End Sub

    Private Shared Function AddChosen(frm As frmValveSizer, intTable As ScheduleTableName) As ScheduleRow
        Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
        ' Both part numbers are captured before the click so the schedule row can be compared with
        ' what was selected.
        Dim strValve As String = sel.SelectedValveMfgPartNumber
        Dim strActuator As String = sel.SelectedActuatorMfgPartNumber
        Guard(Sub() Find(Of Button)(sel, "btnAddToSchedule").PerformClick())
        Dim dgv As DataGridView = frm.uctDalvirixSchedule.GetDataGridView(intTable)
        ' Exactly one row is expected, so each call assumes the target table was empty beforehand.
        Assert.Equal(1, dgv.Rows.Count)
        Dim sr As New ScheduleRow(dgv.Rows(0))
        Assert.Equal(strValve, sr.ValveMfgPartNumber)
        Assert.Equal(strActuator, sr.ActuatorMfgPartNumber)
        Return sr
    End Function

    <Fact>
    Public Sub WaterSizedAtTwoCubicMetresAndTwentyKpaLandsInTheWaterScheduleWithItsPrice()
        Using frm As frmValveSizer = OpenSchedule()
            Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
            Enter(sel, ValveApplicationMode.Water, "2", "20")
            ' The flow of 2 m³/h over 20 kPa, which is 0.2 bar, gives 2 / √0.2 ≈ 4.47.
            Assert.Equal("4.47", Find(Of TextBox)(sel, "txtCv").Text)
            ChooseFirst(sel)
            Dim sr As ScheduleRow = AddChosen(frm, ScheduleTableName.Water)
            Assert.Equal(2.0, sr.Row("Flow"))
            Assert.True(sr.ListPrice > 0, "no list price")
            ' The schedule row's part number joins the valve and the actuator with a plus sign.
            Assert.Equal(sr.ValveMfgPartNumber & "+" & sr.ActuatorMfgPartNumber, sr.RowMfgPartNumber)
        End Using
    End Sub

    <Fact>
    Public Sub SteamAndPressureIndependentAssembliesLandInTheirOwnSchedules()
        Using frm As frmValveSizer = OpenSchedule()
            Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
            ' Steam gets only a typed Kvs of 4, with flow and pressure left empty. The mode alone
            ' selects the Steam table.
            Enter(sel, ValveApplicationMode.Steam, "", "", "4")
            Assert.Equal(ScheduleTableName.Steam, sel.ScheduleTableName)
            ChooseFirst(sel)
            AddChosen(frm, ScheduleTableName.Steam)

            ' Pressure-independent mode takes a flow of 0.5 and no differential pressure.
            Enter(sel, ValveApplicationMode.PressureIndependent, "0.5", "")
            Assert.Equal(ScheduleTableName.PressureIndependent, sel.ScheduleTableName)
            ChooseFirst(sel)
            AddChosen(frm, ScheduleTableName.PressureIndependent)
            ' The Water grid stays empty, so each mode wrote only to its own table.
            Assert.Equal(0, frm.uctDalvirixSchedule.GetDataGridView(ScheduleTableName.Water).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub KvsIsFlowOverRootOfBarsAndValvesAreListedFromSixtyToOneHundredTwentyPercent()
        Using frm As frmValveSizer = OpenSchedule()
            Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
            ' Each case holds the flow, the kPa, the expected Kvs and the allowed Kvs range. 5 /
            ' √0.25 = 10.00 gives 6 to 12, which is 60 to 120 percent. 4.47 gives about 2.68 to
            ' 5.37, checked here against the wider 2.6 to 5.4.
            For Each c In {({"5", "25", "10.00", 6.0, 12.0}), ({"2", "20", "4.47", 2.6, 5.4})}
                Enter(sel, ValveApplicationMode.Water, CStr(c(0)), CStr(c(1)))
                Assert.Equal(CStr(c(2)), Find(Of TextBox)(sel, "txtCv").Text)
                Dim kvs As Double() = sel.Valves.ValveDataView.Cast(Of DataRowView).Select(Function(r) CDbl(r("ValveCvRating"))).ToArray()
                Assert.NotEmpty(kvs)
                Assert.All(kvs, Sub(k) Assert.InRange(k, CDbl(c(3)), CDbl(c(4))))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub EmptyOrUnreadableFlowGivesNoKvsAndNoKvsWindowButATypedKvsIsKept()
        Using frm As frmValveSizer = OpenSchedule()
            Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
            Enter(sel, ValveApplicationMode.Water, "2", "20")
            ' The valve count for a real Kvs of 4.47 is the baseline that an unfiltered list must
            ' exceed.
            Dim intSized As Integer = sel.Valves.ValveDataView.Count
            For Each strFlow As String In {"", "abc"}
                Enter(sel, ValveApplicationMode.Water, strFlow, "20")
                Assert.Equal(0.0, sel.Flow)
                Assert.Equal("0.00", Find(Of TextBox)(sel, "txtCv").Text)
                ' Empty and unreadable flows both read as 0 and show 0.00. They list more valves
                ' than the sized case, so no Kvs window is applied.
                Assert.True(sel.Valves.ValveDataView.Count > intSized)
            Next
            Enter(sel, ValveApplicationMode.Water, "", "", "6")
            Assert.Equal("6", Find(Of TextBox)(sel, "txtCv").Text)
            ' A typed Kvs of 6 survives an empty flow and sets the window: 60 to 120 percent of 6
            ' is 3.6 to 7.2.
            Assert.All(sel.Valves.ValveDataView.Cast(Of DataRowView), Sub(r) Assert.InRange(CDbl(r("ValveCvRating")), 3.6, 7.2))

            ' With a valve type ticked, a unit change leaves a flow that is only a decimal point as typed.
            sel.PreselectionItems.First(Function(p) p.Style = ValveBodyStyle.Globe).CheckBox.Checked = True
            Find(Of TextBox)(sel, "txtFlow").Text = "."
            Guard(Sub() sel.UnitsChanged())
            Assert.Equal(".", Find(Of TextBox)(sel, "txtFlow").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SteamChosenAsMediumIsSizedOnInletAndOutletPressureAndPiccvGetsThePiLayout()
        Using frm As frmValveSizer = OpenSchedule()
            Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
            sel.ApplicationMode = ValveApplicationMode.Steam
            ' Steam mode shows the outlet pressure box. It is filled before Enter because Enter
            ' types only the flow and the differential box.
            Assert.True(Find(Of TextBox)(sel, "txtOutletPressure").Visible)
            Find(Of TextBox)(sel, "txtOutletPressure").Text = "300"
            ' In steam mode the 400 goes into the differential box as the inlet pressure. With
            ' outlet 300 and flow 230 the selector computes 5.83.
            Enter(sel, ValveApplicationMode.Steam, "230", "400")
            Assert.Equal("5.83", Find(Of TextBox)(sel, "txtCv").Text)
            ChooseFirst(sel)
            Dim sr As ScheduleRow = AddChosen(frm, ScheduleTableName.Steam)
            Assert.Equal("SV2-25-6.3", sr.ValveMfgPartNumber)
            ' The stored requirement equals the shown Kvs to two decimal places.
            Assert.Equal(5.83, CDbl(sr.Row("RequiredCvKvs")), 2)

            Dim chkPiccv As CheckBox = sel.PreselectionItems.First(Function(p) p.Style = ValveBodyStyle.PICCV).CheckBox
            chkPiccv.Checked = True
            ' Ticking PICCV turns the pressure box read-only and hides the Kvs box.
            Assert.True(Find(Of TextBox)(sel, "txtDiffPressure").ReadOnly)
            Assert.False(Find(Of TextBox)(sel, "txtCv").Visible)
            chkPiccv.Checked = False
        End Using
    End Sub

    <Fact>
    Public Sub FlowRetypedAfterAnAddRaisesNoError()
        Using frm As frmValveSizer = OpenSchedule()
            Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
            Enter(sel, ValveApplicationMode.Water, "2.5", "20")
            ChooseFirst(sel)
            AddChosen(frm, ScheduleTableName.Water)
            ' Focus moves into and then out of the flow box so that its leave handling runs on the
            ' new text. 3 / √0.2 ≈ 6.71 confirms the retyped flow was used.
            Find(Of TextBox)(sel, "txtFlow").Focus()
            Find(Of TextBox)(sel, "txtFlow").Text = "3"
            Find(Of TextBox)(sel, "txtDiffPressure").Focus()
            Application.DoEvents()
            ThrowUiError()
            Assert.Equal("6.71", Find(Of TextBox)(sel, "txtCv").Text)
        End Using
    End Sub

    <Fact>
    Public Sub NewFlowAndPressureTypedAfterAnAddRaiseNoError()
        Using frm As frmValveSizer = OpenSchedule()
            Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
            Enter(sel, ValveApplicationMode.Water, "2.5", "20")
            ChooseFirst(sel)
            AddChosen(frm, ScheduleTableName.Water)
            Enter(sel, ValveApplicationMode.Water, "4", "25")
            ' 4 / √0.25 = 8.00 is computed from both new inputs after the add.
            Assert.Equal("8.00", Find(Of TextBox)(sel, "txtCv").Text)
        End Using
    End Sub

    <Fact>
    Public Sub LeavingTheFlowBoxDropsThePickedValveWithItsActuatorsAndThePowerFilterStillNarrows()
        Using frm As frmValveSizer = OpenSchedule()
            Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
            Dim dgvActuators As DataGridView = Find(Of DataGridView)(sel, "dgvActuators")
            Dim cbxPowerSource As ComboBox = Find(Of ComboBox)(sel, "ActuatorPowerSourceFlags")
            ' Picks a power source by its displayed text. An unknown text makes FindIndex return
            ' -1, which clears the combo.
            Dim PickPower = Sub(strPower As String) cbxPowerSource.SelectedIndex = cbxPowerSource.Items.Cast(Of Object).ToList.FindIndex(Function(o) cbxPowerSource.GetItemText(o) = strPower)
            Enter(sel, ValveApplicationMode.Water, "2.5", "20")
            ChooseFirst(sel)
            Find(Of TextBox)(sel, "txtFlow").Focus()
            ' Leaving the flow box drops the chosen valve and empties the actuator grid, as
            ' asserted next.
            Find(Of TextBox)(sel, "txtDiffPressure").Focus()
            Application.DoEvents()
            Assert.Equal("", sel.SelectedValveMfgPartNumber)
            Assert.Equal(0, dgvActuators.Rows.Count)
            PickPower("AC 24 V")
            ThrowUiError()

            ChooseFirst(sel)
            PickPower("AC 230 V")
            ' With a valve chosen again, AC 230 V narrows the actuators to AR230-3.
            Assert.Equal({"AR230-3"}, dgvActuators.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub ColumnButtonsStepTheValveGridToEitherEndAndAClickAfterAStepPicksTheCellUnderIt()
        Using frm As frmValveSizer = OpenSchedule()
            Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
            ' Ticking Globe gives the grid the columns that are stepped through below.
            sel.PreselectionItems.First(Function(p) p.Style = ValveBodyStyle.Globe).CheckBox.Checked = True
            Application.DoEvents()
            Dim dgvValves As DataGridView = Find(Of DataGridView)(sel, "dgvValves")
            Dim btnPrevious As Button = Find(Of Button)(sel, "btnPreviousValveColumn")
            Dim btnNext As Button = Find(Of Button)(sel, "btnNextValveColumn")
            ' This point lies five pixels inside the first data cell, past both headers.
            ' Hit-testing it reports which column is at the left edge.
            Dim ptFirstCell As New Drawing.Point(dgvValves.RowHeadersWidth + 5, dgvValves.ColumnHeadersHeight + 5)
            Dim FirstShown = Function() dgvValves.HitTest(ptFirstCell.X, ptFirstCell.Y).ColumnIndex
            Dim lstShown As New List(Of Integer) From {FirstShown()}
            Assert.False(btnPrevious.Enabled)
            ' The column-count bound stops the loop if Next never disables.
            While btnNext.Enabled AndAlso lstShown.Count <= dgvValves.Columns.Count
                btnNext.PerformClick()
                lstShown.Add(FirstShown())
            End While
            ' One column a click, until the last one is in view.
            Assert.Equal(Enumerable.Range(0, lstShown.Count), lstShown)
            ' At least one step was possible, and stepping stopped before every column had passed
            ' the left edge.
            Assert.InRange(lstShown.Count, 2, dgvValves.Columns.Count - 1)
            ' Steps back one column a click, dropping one entry each time, until Previous
            ' disables. The grid must then be back at column 0.
            While btnPrevious.Enabled AndAlso lstShown.Count > 0
                btnPrevious.PerformClick()
                lstShown.RemoveAt(0)
            End While
            Assert.Equal(0, FirstShown())

            btnNext.PerformClick()
            ' DataGridView has no PerformClick, so its protected mouse handlers are invoked by
            ' reflection at the probe point.
            Dim onMouse = Sub(strName As String) GetType(DataGridView).GetMethod(strName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgvValves, {New MouseEventArgs(MouseButtons.Left, 1, ptFirstCell.X, ptFirstCell.Y, 0)})
            onMouse("OnMouseDown")
            onMouse("OnMouseUp")
            Application.DoEvents()
            ' After one step column 1 is at the left edge, so the click picks the cell in column
            ' 1, row 0.
            Assert.Equal(CStr(dgvValves(1, 0).Value), sel.SelectedValveMfgPartNumber)

            Enter(sel, ValveApplicationMode.Water, "10", "50")
            ' 10 m³/h over 50 kPa gives 10 / √0.5 ≈ 14.14. After the refilter, the column at the
            ' left edge must still be visible.
            Assert.Equal("14.14", Find(Of TextBox)(sel, "txtCv").Text)
            Assert.True(dgvValves.Columns(FirstShown()).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub WheelOverTheValveGridRaisesNoError()
        Using frm As frmValveSizer = OpenSchedule()
            ' The test passes if the handler throws nothing. The -120 is one wheel notch downward.
            Dim dgvValves As DataGridView = Find(Of DataGridView)(frm.WaterAssemblyPartSelector, "dgvValves")
            ' Mono raises MouseWheel with plain MouseEventArgs.
            GetType(Control).GetMethod("OnMouseWheel", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgvValves, {New MouseEventArgs(MouseButtons.None, 0, 10, 10, -120)})
        End Using
    End Sub

End Class
