Imports Aldenor.Dalvirix

''' <summary>
''' The retrofit module: the lookups that lead from an existing valve or damper actuator to its
''' replacement, and the replacement's lines in the Retrofit schedule.
''' </summary>
<Collection("Program")>
Public Class RetrofitTests

    ''' <summary>
    ''' Starts from an empty schedule, since no valve/actuator pairs are passed, and switches the
    ''' part-selection module to retrofit so that RetrofitPartSelector is the selector being driven;
    ''' callers own the returned form and dispose it.
    ''' </summary>
    Private Shared Function OpenRetrofit() As frmValveSizer
        Dim frm As frmValveSizer = OpenSchedule()
        frm.SetPartSelectionModule(DalvirixPartSelectionType.RetroFit)
        Return frm
    End Function

    ''' <summary>
    ''' Reads one column from every row in the view's current order, so any Sort or filter set on
    ''' the view decides the order of the array; Convert.ToString turns DBNull into an empty string.
    ''' </summary>
    Private Shared Function Column(dv As DataView, strColumn As String) As String()
        Return (From drv As DataRowView In dv Select Convert.ToString(drv(strColumn))).ToArray()
    End Function

    ''' <summary>
    ''' Lists items by their displayed text through GetItemText, so bound items such as DataRowView
    ''' compare by what the user sees rather than by object.
    ''' </summary>
    Private Shared Function Offered(cbx As ComboBox) As String()
        Return (From o In cbx.Items Select cbx.GetItemText(o)).ToArray()
    End Function

    ''' <summary>Picks an existing valve in the selector's combos, as a user does from top to bottom.</summary>
    Private Shared Sub ChooseValve(sel As uctDamperActuatorRetrofitPartSelection, strType As String, strMaker As String, strModel As String, strSize As String, strPattern As String)
        ' Body style 2 puts the selector into valve mode, while the damper tests use body style 1;
        ' the valve lookups narrow step by step, so the assignments keep this top-to-bottom order.
        Find(Of RadioButton)(sel, "optBodyStyle2").Checked = True
        ' The valve type is set through its value member, while maker and model are set as plain
        ' items.
        Find(Of ComboBox)(sel, "cbxValveType").SelectedValue = strType
        Find(Of ComboBox)(sel, "cbxValveManufacturer").SelectedItem = strMaker
        Find(Of ComboBox)(sel, "cbxValveModelNumber").SelectedItem = strModel
        Dim cbxSize As ComboBox = Find(Of ComboBox)(sel, "cbxValveSize")
        ' The size is found by its displayed text; a size not offered gives index -1, which leaves
        ' nothing selected.
        cbxSize.SelectedIndex = Array.IndexOf(Offered(cbxSize), strSize)
        Dim cbxPattern As ComboBox = Find(Of ComboBox)(sel, "cbxValvePattern")
        cbxPattern.SelectedItem = strPattern
    End Sub

    ''' <summary>
    ''' Part numbers of the replacement grid in displayed order, read from the DataRowView each row
    ''' is bound to.
    ''' </summary>
    Private Shared Function Replacements(sel As uctDamperActuatorRetrofitPartSelection) As String()
        Return (From r As DataGridViewRow In Find(Of DataGridView)(sel, "dgvRetrofit").Rows
                Select CStr(CType(r.DataBoundItem, DataRowView)("MfgPartNumber"))).ToArray()
    End Function

    ''' <summary>Clicks a replacement in the grid, which selects its row.</summary>
    Private Shared Sub PickReplacement(sel As uctDamperActuatorRetrofitPartSelection, strMfgPartNumber As String)
        Dim dgv As DataGridView = Find(Of DataGridView)(sel, "dgvRetrofit")
        ' Moving CurrentCell to the row's first cell makes that row current; an unknown part
        ' number gives index -1, and Rows(-1) throws, so a missing replacement fails the test at
        ' once.
        dgv.CurrentCell = dgv.Rows(Array.IndexOf(Replacements(sel), strMfgPartNumber)).Cells(0)
    End Sub

    Private Shared Function Retrofit(frm As frmValveSizer) As DataGridView
        ' The schedule's Retrofit grid, where added replacements land.
        Return frm.uctDalvirixSchedule.GetDataGridView(ScheduleTableName.Retrofit)
    End Function

    <Fact>
    Public Sub ReplacementForAnExistingValveLandsWithItsLinkageAsRequiredAccessory()
        Using frm As frmValveSizer = OpenRetrofit()
            Dim sel As uctDamperActuatorRetrofitPartSelection = frm.RetrofitPartSelector
            ChooseValve(sel, "Globe Valve", "Norvale", "NG-215", "1/2""", "2-way normally open")
            ' A single model and close-off are chosen for the user.
            Assert.Equal("NG-215", Find(Of ComboBox)(sel, "cbxValveModelNumber").Text)
            Assert.Equal({"150 kPa"}, Offered(Find(Of ComboBox)(sel, "cbxValveCloseOffPressure")))
            ' The description text is filled in from the chosen valve, not entered by the test.
            Assert.Equal("Bronze, threaded, Equal percentage", Find(Of TextBox)(sel, "txtValveDescAndConfig").Text)
            ' Three replacements are expected in the grid's own order, without sorting.
            Assert.Equal({"RG24-3", "RG24-SR", "RGF24-SR"}, Replacements(sel))

            PickReplacement(sel, "RG24-SR")
            Find(Of Button)(sel, "btnAddToSchedule").PerformClick()
            ' DoEvents lets the handlers queued by the click run before the schedule is read.
            Application.DoEvents()
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            ' Adding switches the schedule to its Retrofit tab.
            Assert.Equal(ScheduleTableName.Retrofit, sched.ActiveApplicationTab)
            Dim dgv As DataGridView = Retrofit(frm)
            ' The replacement becomes position 1, and its linkage is added under it as accessory
            ' 1.1 without being asked for.
            Assert.Equal({"1 RG24-SR", "1.1 ZLK-G1"}, Lines(dgv))

            ' ScheduleRow reads the line through the grid row it wraps.
            Dim sr As New ScheduleRow(dgv.Rows(0))
            ' A valve replacement gets the Water retrofit type; the damper test expects Air.
            Assert.Equal(RetrofitType.Water, sr.RetrofitType)
            Assert.Equal("Norvale", sr.Row("RetrofitManufacturer"))
            Assert.Equal("NG-215", sr.Row("RetrofitModelNumber"))
            Assert.Equal("1/2""", sr.Row("RetrofitValveSize"))
            ' The line keeps the existing valve's size both as chosen and in its metric form.
            Assert.Equal("DN 15", sr.Row("RetrofitValveSizeMetric"))
            Assert.Equal("2-way normally open", sr.Row("RetrofitValvePattern"))
            ' RG24-SR with ZLK-G1 is sold as a kit, priced from the kit's price list entry.
            Assert.Equal(342.0, sr.ListPrice)
            Assert.Equal("rg24_en.pdf", sr.Row("ActuatorDatasheet"))
            ' IsLink checks for an underlined font, which marks the datasheet cell as clickable.
            Assert.True(IsLink(dgv.Rows(0).Cells("ActuatorDatasheet")))

            Dim srLinkage As New ScheduleRow(dgv.Rows(1))
            Assert.True(srLinkage.IsAccessory)
            Assert.True(srLinkage.RequiredAccessory)
            ' ParentAssembly holds the parent's AssemblyId as text; this is what ties the linkage
            ' line to its replacement line.
            Assert.Equal(sr.AssemblyId.ToString, srLinkage.ParentAssembly)
            Assert.Equal("Linkage kit for globe valves", srLinkage.Row("AccessoryDescription"))
            ' 28.08 is the LinkageListPrice the lookup gives for each globe valve replacement.
            Assert.Equal(28.08, srLinkage.ListPrice)
            Assert.Equal(1, srLinkage.Qty)
        End Using
    End Sub

    <Fact>
    Public Sub RequiredLinkageGoesOnlyWithItsActuator()
        ' The snapshot puts the INI file back afterwards, since the confirm-delete setting changed
        ' below may be written there.
        Using New IniSnapshot
            Using frm As frmValveSizer = OpenRetrofit()
                ' With the confirmation switched off, Del removes lines without a dialog, so
                ' ClickCell does not block.
                DalvirixIgnoredSettings.IgnoreConfirmDelete = True
                Dim sel As uctDamperActuatorRetrofitPartSelection = frm.RetrofitPartSelector
                ChooseValve(sel, "Globe Valve", "Norvale", "NG-215", "1/2""", "2-way normally open")
                PickReplacement(sel, "RG24-3")
                Find(Of Button)(sel, "btnAddToSchedule").PerformClick()
                Application.DoEvents()
                Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
                Dim dgv As DataGridView = Retrofit(frm)
                ' The linkage line's Del cell shows no button, because a required accessory goes
                ' only together with its actuator.
                Dim btnDel As DataGridViewImageButtonCell = CType(dgv.Rows(1).Cells("Del"), DataGridViewImageButtonCell)
                Assert.False(btnDel.DisplayButton)

                ' Clicking the hidden button anyway leaves both lines in place.
                ClickCell(sched, dgv, 1, "Del")
                Assert.Equal({"1 RG24-3", "1.1 ZLK-G1"}, Lines(dgv))
                ' Deleting the replacement takes its required linkage with it, leaving the grid
                ' empty.
                ClickCell(sched, dgv, 0, "Del")
                Assert.Empty(Lines(dgv))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LinkageAloneIsOfferedForActuatorsNotSoldAsKitAndBecomesItsOwnLine()
        Using frm As frmValveSizer = OpenRetrofit()
            Dim sel As uctDamperActuatorRetrofitPartSelection = frm.RetrofitPartSelector
            ' The same button is checked for two valves; its Enabled state follows the replacement
            ' picked last.
            Dim btnLinkageOnly As Button = Find(Of Button)(sel, "btnAddLinkageOnly")

            ' Every globe valve replacement with ZLK-G1 is listed as a kit.
            ChooseValve(sel, "Globe Valve", "Norvale", "NG-215", "1/2""", "2-way normally open")
            PickReplacement(sel, "RG24-3")
            Assert.False(btnLinkageOnly.Enabled)

            ' Calling ChooseValve again changes the valve type, so maker, model, size and pattern
            ' are chosen afresh.
            ChooseValve(sel, "Butterfly Valve", "Kestrel Controls", "KB-300", "2 1/2""", "2-way")
            Assert.Equal("Lug", Find(Of TextBox)(sel, "txtValveDescAndConfig").Text)
            ' Sorted because only the set of replacements is checked here, not their order in the
            ' grid.
            Assert.Equal({"RB230-3", "RB24-SR", "RBF24-SR"}, Replacements(sel).OrderBy(Function(s) s).ToArray())
            PickReplacement(sel, "RB24-SR")
            ' A replacement whose linkage is not sold as a kit with it enables the linkage-only
            ' button.
            Assert.True(btnLinkageOnly.Enabled)
            btnLinkageOnly.PerformClick()
            Application.DoEvents()

            Dim dgv As DataGridView = Retrofit(frm)
            ' Only the linkage is added, as its own numbered line rather than as accessory 1.1.
            Assert.Equal({"1 ZLK-B7"}, Lines(dgv))
            Dim sr As New ScheduleRow(dgv.Rows(0))
            Assert.False(sr.IsAccessory)
            Assert.Equal(1, sr.Qty)
            Assert.Equal("Mounting kit for KB-300 butterfly valves", sr.Row("AccessoryDescription"))
            ' The existing valve's maker is carried onto the linkage line, just as on a full
            ' replacement.
            Assert.Equal("Kestrel Controls", sr.Row("RetrofitManufacturer"))
            Assert.Equal(95.04, sr.ListPrice)
        End Using
    End Sub

    <Fact>
    Public Sub ReplacementForAnExistingDamperActuatorCarriesTheOldActuatorsData()
        Using frm As frmValveSizer = OpenRetrofit()
            Dim sel As uctDamperActuatorRetrofitPartSelection = frm.RetrofitPartSelector
            ' Body style 1 switches the selector to damper actuators.
            Find(Of RadioButton)(sel, "optBodyStyle1").Checked = True
            Dim cbxMaker As ComboBox = Find(Of ComboBox)(sel, "cbxDamperActuatorManufacturer")
            Assert.Equal({"Ambrin", "Kestrel Controls", "Norvale"}, Offered(cbxMaker))
            cbxMaker.SelectedItem = "Norvale"
            Dim cbxModel As ComboBox = Find(Of ComboBox)(sel, "cbxActuatorModelNumber")
            Assert.Equal({"NV-M105", "NV-M110S"}, Offered(cbxModel))
            cbxModel.SelectedItem = "NV-M105"
            ' Replacements are listed in the order the lookup recommends them.
            Assert.Equal({"DA05-SR", "DA10-SR"}, Replacements(sel))
            ' The first recommendation is marked.
            Dim dgvReplacements As DataGridView = Find(Of DataGridView)(sel, "dgvRetrofit")
            Assert.Equal(System.Drawing.Color.LightGreen, dgvReplacements.Rows(0).Cells(0).Style.BackColor)

            PickReplacement(sel, "DA10-SR")
            ' Picking the second replacement fills the remarks box with that replacement's note.
            Assert.Equal("Higher torque reserve", Find(Of TextBox)(sel, "txtRemarks").Text)
            Find(Of Button)(sel, "btnAddToSchedule").PerformClick()
            Application.DoEvents()

            Dim dgv As DataGridView = Retrofit(frm)
            Assert.Equal({"1 DA10-SR"}, Lines(dgv))
            Dim sr As New ScheduleRow(dgv.Rows(0))
            ' A damper replacement gets the Air retrofit type.
            Assert.Equal(RetrofitType.Air, sr.RetrofitType)
            Assert.Equal("NV-M105", sr.Row("RetrofitModelNumber"))
            ' The old actuator's data (torque, supply, signal and running time) is kept as
            ' competitor info on the new line.
            Assert.Equal("44 in/lbs, AC/DC 24 V, DC 0...10 V, 95 sec", sr.Row("RetrofitCompetitorInfo"))
            Assert.Equal(213.84, sr.ListPrice)
            Assert.Equal("da10_en.pdf", sr.Row("ActuatorDatasheet"))
        End Using
    End Sub

    <Fact>
    Public Sub FireAndSmokeModelAsksFirstAndCancelListsNoReplacement()
        Using frm As frmValveSizer = OpenRetrofit()
            Dim sel As uctDamperActuatorRetrofitPartSelection = frm.RetrofitPartSelector
            Find(Of RadioButton)(sel, "optBodyStyle1").Checked = True
            Find(Of ComboBox)(sel, "cbxDamperActuatorManufacturer").SelectedItem = "Ambrin"
            Dim cbxModel As ComboBox = Find(Of ComboBox)(sel, "cbxActuatorModelNumber")
            ' Choosing the fire-and-smoke model opens the dialog while the selection is being set;
            ' WithDialog answers it with Cancel.
            WithDialog(Of frmDamperActuatorFireSmokeDialog)(Sub() cbxModel.SelectedItem = "AM-FS10", Sub(f) f.DialogResult = DialogResult.Cancel)
            ' After Cancel the replacement grid stays unbound, so no replacement is listed.
            Assert.Null(Find(Of DataGridView)(sel, "dgvRetrofit").DataSource)
        End Using
    End Sub

    <Fact>
    Public Sub EditBringsTheRetrofitLineBackAndUpdateSwapsTheReplacement()
        Using frm As frmValveSizer = OpenRetrofit()
            Dim sel As uctDamperActuatorRetrofitPartSelection = frm.RetrofitPartSelector
            ' The size and pattern differ from the first test, so the edit below has to restore
            ' these values.
            ChooseValve(sel, "Globe Valve", "Norvale", "NG-215", "3/4""", "3-way mixing")
            PickReplacement(sel, "RG24-3")
            Find(Of Button)(sel, "btnAddToSchedule").PerformClick()
            Application.DoEvents()
            ' Clearing the selector's filters empties its choices, so whatever Edit shows must
            ' come from the stored line.
            sel.ClearFormFilters()

            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            Dim dgv As DataGridView = Retrofit(frm)
            dgv.ClearSelection()
            ' The row is selected before Edit is clicked, as a user's click would do.
            dgv.Rows(0).Selected = True
            ClickCell(sched, dgv, 0, "Edit")
            ' The edit shows the type by its displayed text, whose case differs from the value
            ' ChooseValve passed.
            Assert.Equal("Globe valve", Find(Of ComboBox)(sel, "cbxValveType").Text)
            Assert.Equal("3/4""", Find(Of ComboBox)(sel, "cbxValveSize").Text)
            Assert.Equal("3-way mixing", Find(Of ComboBox)(sel, "cbxValvePattern").Text)
            Dim btnUpdate As Button = Find(Of Button)(sel, "btnUpdateSchedule")
            ' Update is available while a line is being edited.
            Assert.True(btnUpdate.Enabled)

            PickReplacement(sel, "RG24-SR")
            btnUpdate.PerformClick()
            Application.DoEvents()
            ' Update keeps position 1 and adds the new replacement's linkage under it.
            Assert.Equal({"1 RG24-SR", "1.1 ZLK-G1"}, Lines(dgv))
            Assert.Equal("RG24-SR", New ScheduleRow(dgv.Rows(0)).ActuatorMfgPartNumber)
            ' The new linkage line is priced as the linkage, not as the actuator.
            Assert.Equal(28.08, New ScheduleRow(dgv.Rows(1)).ListPrice)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateAfterEditingALinkageOnlyLineLeavesTheLineAsItWas()
        Using frm As frmValveSizer = OpenRetrofit()
            Dim sel As uctDamperActuatorRetrofitPartSelection = frm.RetrofitPartSelector
            ' A 6-inch butterfly valve from another maker, whose replacement is added as linkage
            ' only.
            ChooseValve(sel, "Butterfly Valve", "Ambrin", "KB-300", "6""", "2-way")
            PickReplacement(sel, "RB230-3")
            Find(Of Button)(sel, "btnAddLinkageOnly").PerformClick()
            Application.DoEvents()

            Dim dgv As DataGridView = Retrofit(frm)
            ' Edit and then Update, with no change made in between.
            ClickCell(frm.uctDalvirixSchedule, dgv, 0, "Edit")
            Find(Of Button)(sel, "btnUpdateSchedule").PerformClick()
            Application.DoEvents()
            ' The line stays a single linkage line; no actuator line or accessory is created.
            Assert.Equal({"1 ZLK-B10"}, Lines(dgv))
        End Using
    End Sub

    <Fact>
    Public Sub ValveLookupsNarrowStepByStep()
        ' The lookups read the catalogue directly, so only the environment is started and no form
        ' is opened.
        TestEnvironment.EnsureStarted()
        ' Valve types once each, in order.
        Assert.Equal({"Butterfly Valve", "Globe Valve"}, Column(RetrofitTables.LoadValveRetroTypes(), "ValveType"))
        ' Makers sharing a row ("A\B") are listed one by one, once each, in order.
        Assert.Equal({"Kestrel Controls", "Norvale", "Ostrava Valves"}, Column(RetrofitTables.LoadValveRetroCompanies("Globe Valve"), "ValveCompany"))
        Assert.Equal({"Ambrin", "Kestrel Controls"}, Column(RetrofitTables.LoadValveRetroCompanies("Butterfly Valve"), "ValveCompany"))
        ' A maker matches the rows it shares with another.
        Assert.Equal({"NG-215"}, Column(RetrofitTables.LoadValveRetroBodyModels("Globe Valve", "Ostrava Valves"), "ValveBodyModel"))
        ' Sizes come back as the codes 1 to 6; the later calls pass such a code (2) as an integer
        ' rather than as size text.
        Assert.Equal({"1", "2", "3", "4", "5", "6"}, Column(RetrofitTables.LoadValveRetroBodySize("Globe Valve", "Norvale", "NG-215"), "ValveSize"))
        ' Each call adds one more key to the previous ones: type, maker, model, size code, then
        ' close-off.
        Assert.Equal({"120"}, Column(RetrofitTables.LoadValveRetroCloseOffPressure("Globe Valve", "Norvale", "NG-215", 2), "CloseOffPsi"))
        ' The close-off returned above (120) is passed on to narrow the patterns.
        Assert.Equal({"2-way normally open", "3-way mixing"}, Column(RetrofitTables.LoadValveRetroValvePattern("Globe Valve", "Norvale", "NG-215", 2, 120), "ValveConfiguration"))
        Dim dvDesc As DataView = RetrofitTables.GetValveRetroDescAndConfig("Globe Valve", "Norvale", "NG-215", 2, 120, "3-way mixing")
        ' The description lookup for the full key gives one row with its flow type and actuator
        ' series.
        Assert.Equal({"Linear"}, Column(dvDesc, "FlowType"))
        Assert.Equal({"RG"}, Column(dvDesc, "ActuatorSeries"))
    End Sub

    <Fact>
    Public Sub ValveReplacementsMeetTheCloseOffAndCarryLinkagePrices()
        TestEnvironment.EnsureStarted()
        ' Full key with size code 1 and a close-off of 150.
        Dim dv As DataView = RetrofitTables.LoadValveActuatorDetailRetrofit("Globe Valve", "Norvale", "NG-215", 1, 150, "2-way normally open")
        ' Sorted so that the per-row columns checked below line up whatever order the view had.
        dv.Sort = "MfgPartNumber"
        Assert.Equal({"RG24-3", "RG24-SR", "RGF24-SR"}, Column(dv, "MfgPartNumber"))
        Assert.Equal({"ZLK-G1", "ZLK-G1", "ZLK-G1"}, Column(dv, "Linkage"))
        ' Each row carries its linkage and that linkage's own price, which the schedule uses for
        ' the accessory line.
        Assert.Equal({"28.08", "28.08", "28.08"}, Column(dv, "LinkageListPrice"))
        ' Each linkage with a kit in the price list marks its rows as kits; the kit price replaces
        ' the actuator's where the kit exists.
        Assert.Equal({"1", "1", "1"}, Column(dv, "RetrofitAssembly"))
        Assert.Equal({"285.12", "342", "470.88"}, Column(dv, "ListPrice"))
        ' Datasheets follow the actuator family, so two replacements share one file.
        Assert.Equal({"rg24_en.pdf", "rg24_en.pdf", "rgf24_en.pdf"}, Column(dv, "ActuatorDatasheet"))

        ' The close-off asked for is a minimum.
        Assert.Equal(3, RetrofitTables.LoadValveActuatorDetailRetrofit("Globe Valve", "Norvale", "NG-215", 1, 100, "2-way normally open").Count)
        ' With 100 and with 150 all three replacements remain, and with 160 none does, so each
        ' one's close-off lies from 150 up to below 160.
        Assert.Equal(0, RetrofitTables.LoadValveActuatorDetailRetrofit("Globe Valve", "Norvale", "NG-215", 1, 160, "2-way normally open").Count)

        ' A valve needing two actuators offers only those that can be mounted in tandem.
        Dim dvTandem As DataView = RetrofitTables.LoadValveActuatorDetailRetrofit("Butterfly Valve", "Kestrel Controls", "KB-300", 10, 75, "2-way")
        dvTandem.Sort = "MfgPartNumber"
        Assert.Equal({"RB230-3", "RB24-SR"}, Column(dvTandem, "MfgPartNumber"))
        ' ActuatorQty 2 marks both replacements as mounted in tandem.
        Assert.Equal({"2", "2"}, Column(dvTandem, "ActuatorQty"))

        ' The reverse lookup, from a linkage to the actuators it fits.
        Dim dtLinkage As DataTable = RetrofitTables.GetActuatorsForLinkage("ZLK-B7")
        ' Distinct collapses repeated part numbers, so each actuator is counted once however many
        ' rows the table holds for it.
        Assert.Equal({"RB230-3", "RB24-SR", "RBF24-SR"}, (From dr As DataRow In dtLinkage.Rows Select CStr(dr("MfgPartNumber"))).Distinct().OrderBy(Function(s) s).ToArray())
        ' The globe valve linkage must be among the linkages listed.
        Assert.Contains("ZLK-G1", From dr As DataRow In RetrofitTables.GetLinkages().Rows Select CStr(dr("Linkage")))
    End Sub

    <Fact>
    Public Sub DamperLookupsListMakersModelsAndRecommendedReplacements()
        ' Direct lookups again, without a form.
        TestEnvironment.EnsureStarted()
        ' Makers sharing a row ("A/B") are listed one by one.
        Assert.Equal({"Ambrin", "Kestrel Controls", "Norvale"}, Column(RetrofitTables.LoadDamperActuatorsManufacturers(), "Manufacture"))
        ' Only the models of the given maker are returned.
        Assert.Equal({"KC-DA05-3", "KC-DA20"}, Column(RetrofitTables.LoadDamperActuatorModelsRetrofit("Kestrel Controls"), "CompetitorModel"))
        ' This is the fire-and-smoke check behind the question asked in the cancel test.
        Assert.True(RetrofitTables.IsFireAndSmoke("AM-FS10"))
        Assert.False(RetrofitTables.IsFireAndSmoke("NV-M105"))

        Dim dv As DataView = RetrofitTables.LoadDamperActuatorModelDetailRetrofit("KC-DA20")
        ' Two replacements, in recommend order 1 and then 2.
        Assert.Equal({"DB20-SR", "DB40-3"}, Column(dv, "MfgPartNumber"))
        Assert.Equal({"1", "2"}, Column(dv, "RecommendOrder"))
        ' The second replacement has no comment, so its value reads as an empty string.
        Assert.Equal({"Set the control signal to 3-point", ""}, Column(dv, "Comments"))
        ' Both replacements offer the same torque value.
        Assert.Equal({"177", "177"}, Column(dv, "Torque"))
        Assert.Equal({"db20_en.pdf", "db40_en.pdf"}, Column(dv, "ActuatorDatasheet"))
    End Sub

End Class
