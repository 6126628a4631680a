Imports Aldenor.Dalvirix

''' <summary>
''' The sensor module: sensors from the database filtered by medium and category, the measuring range
''' table, and a chosen sensor's line in the Sensors schedule.
''' </summary>
<Collection("Program")>
Public Class SensorTests

    ''' <summary>
    ''' Searches the whole control tree below ctl and casts the first match. A name with no match
    ''' makes the indexer throw, so a renamed control fails the test at once.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ctl As Control, strName As String) As T
        Return CType(ctl.Controls.Find(strName, True)(0), T)
    End Function

    ''' <summary>
    ''' Reads the model-number column of every grid row in display order, so the filter assertions
    ''' compare exact sequences and not just membership.
    ''' </summary>
    Private Shared Function ListedSensors(sel As uctSensorSelector) As List(Of String)
        Return (From r As DataGridViewRow In Find(Of DataGridView)(sel, "dgvSensors").Rows
                Select CStr(r.Cells("dgcSensorModelNum").Value)).ToList()
    End Function

    ''' <summary>
    ''' Clearing first leaves exactly one selected row. First throws when the part number is not in
    ''' the current, possibly filtered, list.
    ''' </summary>
    Private Shared Sub SelectSensor(sel As uctSensorSelector, strMfgPartNumber As String)
        Dim dgv As DataGridView = Find(Of DataGridView)(sel, "dgvSensors")
        dgv.ClearSelection()
        dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("dgcSensorModelNum").Value) = strMfgPartNumber).Selected = True
    End Sub

    Private Shared Function OpenSensorModule() As frmValveSizer
        ' Globals and the database must be up before CreateMainForm builds the form and its
        ' selectors.
        TestEnvironment.EnsureStarted()
        Dim frm As frmValveSizer = Program.CreateMainForm()
        frm.SetPartSelectionModule(DalvirixPartSelectionType.Sensor)
        ' Buttons click only on a shown form.
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub SensorModuleLeavesTheScheduleBelowItInSight()
        TestEnvironment.EnsureStarted()
        Using frm As frmValveSizer = Program.CreateMainForm()
            frm.Show()
            ' A fixed large size keeps the split layout the same on every run before the menu
            ' click.
            frm.Size = New Drawing.Size(1600, 1200)
            frm.mnuModuleSensorSelector.PerformClick()
            ' Lets the layout and module switch queued by the click run before the bounds are
            ' read.
            Application.DoEvents()
            Assert.Same(frm.SensorSelector, frm.ActivePartSelector)
            ' The selector's panel ends where the schedule's half of the split begins.
            Dim intScheduleTop As Integer = frm.scPartsAndSchedule.Top + frm.scPartsAndSchedule.Panel2.Top
            ' Allows up to five pixels of gap above the schedule but no overlap into it.
            Assert.InRange(frm.pnlPartSelection.Bottom, intScheduleTop - 5, intScheduleTop)
        End Using
    End Sub

    <Fact>
    Public Sub ChosenSensorLandsInSensorsScheduleWithItsTextsAndEditsBack()
        Using frm As frmValveSizer = OpenSensorModule()
            Dim sel As uctSensorSelector = frm.SensorSelector
            Assert.Same(sel, frm.ActivePartSelector)
            ' Medium index 0 and the first category box give Air and Temperature, which the edit
            ' assertions below read back.
            Find(Of ComboBox)(sel, "cbxSensorMedium").SelectedIndex = 0
            Find(Of CheckBox)(sel, "optBodyStyle1").Checked = True
            SelectSensor(sel, "TD-200-A")
            Find(Of Button)(sel, "btnAddToSchedule").PerformClick()

            ' Reads the schedule's Sensors table directly; one row means the click added the
            ' sensor once.
            Dim dt As DataTable = frm.uctDalvirixSchedule.DataManager.GetDataTable(ScheduleTableName.Sensors)
            Assert.Equal(1, dt.Rows.Count)
            Dim dr As DataRow = dt.Rows(0)
            Assert.Equal("TD-200-A", dr("RowMfgPartNumber"))
            Assert.Equal("Duct", dr("SensorApplicationText"))
            ' Multi-valued flags appear as one text, joined with comma and space in the order
            ' asserted.
            Assert.Equal("DC 0...10 V, 4...20 mA", dr("SensorOutputSignalFlagsText"))
            Assert.Equal("200 mm", dr("SensorProbeLengthMetricText"))
            Assert.Equal("Duct, Duct flange", dr("SensorMountingTypeText"))
            Assert.Equal("td_en.pdf", dr("SensorDatasheet"))

            ' Edit: the cleared selector shows the scheduled sensor's medium, category and row again.
            Find(Of Button)(sel, "btnClearAll").PerformClick()
            Assert.Equal(-1, Find(Of ComboBox)(sel, "cbxSensorMedium").SelectedIndex)
            ' Editing a row wrapped from the scheduled DataRow must restore medium, category and
            ' grid selection into the cleared selector.
            frm.EditScheduleRow(New ScheduleRow(dr))
            Assert.Equal(SensorMedium.Air, sel.SelectedMedium)
            Assert.Equal(SensorPreselect.Temperature, sel.SelectedPreselect)
            Dim dgv As DataGridView = Find(Of DataGridView)(sel, "dgvSensors")
            Assert.Equal("TD-200-A", dgv.SelectedRows(0).Cells("dgcSensorModelNum").Value)
        End Using
    End Sub

    <Fact>
    Public Sub MediumAndCategoryFilterTogetherAndClearListsEverySensor()
        Using frm As frmValveSizer = OpenSensorModule()
            Dim sel As uctSensorSelector = frm.SensorSelector
            Dim intAll As Integer = ListedSensors(sel).Count
            ' Fourteen is the unfiltered count from the database. It is reused after Clear All.
            Assert.Equal(14, intAll)

            Find(Of ComboBox)(sel, "cbxSensorMedium").SelectedIndex = 1
            ' Medium index 1 on its own narrows the grid to these five, in this order.
            Assert.Equal({"FW-20", "FW-40", "PW-16", "TI-100", "TS-P1"}, ListedSensors(sel))

            Find(Of ComboBox)(sel, "cbxSensorMedium").SelectedIndex = 0
            Find(Of CheckBox)(sel, "optBodyStyle2").Checked = True
            ' Index 0 with the second category applies both filters at once: only sensors that
            ' match both the medium and the category remain.
            Assert.Equal({"HD-20", "HR-20"}, ListedSensors(sel))

            ' One category at a time: checking Pressure unchecks Humidity.
            Find(Of CheckBox)(sel, "optBodyStyle4").Checked = True
            Assert.False(Find(Of CheckBox)(sel, "optBodyStyle2").Checked)
            Assert.Equal({"PD-50"}, ListedSensors(sel))

            ' Clearing resets the category to Unknown as well as the medium, so the count returns
            ' to all 14.
            Find(Of Button)(sel, "btnClearAll").PerformClick()
            Assert.Equal(SensorPreselect.Unknown, sel.SelectedPreselect)
            Assert.Equal(intAll, ListedSensors(sel).Count)
        End Using
    End Sub

    <Fact>
    Public Sub MeasuringRangeIsOfferedForTemperatureHumidityAndPressureSensorsOnly()
        Using frm As frmValveSizer = OpenSensorModule()
            Dim sel As uctSensorSelector = frm.SensorSelector
            Dim btn As Button = Find(Of Button)(sel, "btnMeasuringRange")
            ' PW-16 is handled as a pressure sensor in the measuring-range test below, so the
            ' button turns on. QD-30 and FW-20 turn it off.
            SelectSensor(sel, "PW-16")
            Assert.True(btn.Enabled)
            SelectSensor(sel, "QD-30")
            Assert.False(btn.Enabled)
            SelectSensor(sel, "FW-20")
            Assert.False(btn.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MeasuringRangeTableListsTheRangesAndMarksTheFactorySetting()
        TestEnvironment.EnsureStarted()
        ' The table is built on its own from the opened database, not through the selector.
        Dim sensors As New SensorTable("")
        Using frm As New frmMeasuringRangeTable
            frm.Initialize(sensors.FindSensor("PW-16"), SensorPreselect.Pressure)
            frm.Show()
            Dim dgv As DataGridView = Find(Of DataGridView)(frm, "dgvMeasuringRange")
            ' PW-16 has four ranges. The third, 0...10 bar, is the factory setting and is painted
            ' Moccasin.
            Assert.Equal(4, dgv.Rows.Count)
            Assert.Equal("0...10 bar", dgv.Rows(2).Cells("dgcMeasuringRangeMetric").Value)
            Assert.Equal(System.Drawing.Color.Moccasin, dgv.Rows(2).DefaultCellStyle.BackColor)
            ' The window is as wide as the columns, so every range can be read.
            Assert.Equal(dgv.Columns.Cast(Of DataGridViewColumn).Sum(Function(c) c.Width), dgv.Width)
        End Using
    End Sub

    <Fact>
    Public Sub ManualSelectionListsTheSensorsOfTheMediumIncludingThoseForBoth()
        TestEnvironment.EnsureStarted()
        Dim sensors As New SensorTable("")
        ' Changes only the in-memory row so that TS-P1 counts for both media and can appear under
        ' Air and under Water.
        sensors.FindSensor("TS-P1")("SensorMediumFlags") = "|1||2|"
        Using dlg As New frmManuallySelectSensor
            dlg.Initialize(sensors)
            dlg.Show()
            Dim cbxSensors As ComboBox = Find(Of ComboBox)(dlg, "cbxSensors")
            ' OK starts disabled because no sensor is chosen yet.
            Assert.False(Find(Of Button)(dlg, "btnOk").Enabled)

            Find(Of ComboBox)(dlg, "cbxSensorMedium").SelectedIndex = 0
            ' The combo holds DataRowViews, so each item's part number is read from its
            ' MfgPartNumber field.
            Dim listAir As List(Of String) = (From drv As DataRowView In cbxSensors.Items Select CStr(drv("MfgPartNumber"))).ToList()
            Assert.Contains("TS-P1", listAir)
            Assert.DoesNotContain("PW-16", listAir)

            Find(Of ComboBox)(dlg, "cbxSensorMedium").SelectedIndex = 1
            Dim listWater As List(Of String) = (From drv As DataRowView In cbxSensors.Items Select CStr(drv("MfgPartNumber"))).ToList()
            Assert.Contains("TS-P1", listWater)
            Assert.DoesNotContain("HD-20", listWater)
            ' Switching the medium rebinds the list and leaves no sensor chosen.
            Assert.Equal(-1, cbxSensors.SelectedIndex)

            cbxSensors.SelectedIndex = 0
            ' Picking any listed sensor enables OK.
            Assert.True(Find(Of Button)(dlg, "btnOk").Enabled)
        End Using
    End Sub

End Class
