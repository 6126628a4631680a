Imports Aldenor.Dalvirix

''' <summary>
''' The Extras and Help menus' calculations, unit choice and discount rule, through the program's own classes.
''' </summary>
<Collection("Program")>
Public Class ExtrasTests

    ''' <summary>
    ''' Nested containers are searched too; if no control has the name, indexing the empty result
    ''' throws, and a control of another type makes CType throw, so a renamed or retyped control
    ''' fails the test at once.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(frm As Form, strName As String) As T
        Return CType(frm.Controls.Find(strName, True)(0), T)
    End Function

#Region " Steam, differential pressure and flow calculations "

    <Fact>
    Public Sub SteamCalculationGivesKvAndMinimumDnFromBarInputs()
        ' xUnit runs the tests of one Collection one at a time, which these need because several
        ' of them change the shared DalvirixGlobals.Current and its ini file.
        TestEnvironment.EnsureStarted()
        Dim inputs As New SteamCalcInputs With {.P1 = 10, .P2 = 6, .Qm = 1000}
        Dim outputs As SteamCalcOutputs = inputs.CalcOutputs()
        ' With a precision argument xUnit rounds both values to 2 decimals before comparing: P1
        ' 10, P2 6 and Qm 1000 give Kv 8.46 and minimum DN 32.94.
        Assert.Equal(8.46, outputs.Kv, 2)
        Assert.Equal(32.94, outputs.MinDN, 2)
    End Sub

    <Fact>
    Public Sub SteamKvFromTheSelectorConvertsInternalKpaToBar()
        TestEnvironment.EnsureStarted()
        ' This is the same case as above with the pressures as internal kPa, 1000 and 600 (10 and
        ' 6 bar), so the same 8.46 shows the conversion; a 0 in the third argument must give 0
        ' rather than throw.
        Assert.Equal(8.46, DalvirixCalculations.CalculateKvCv(ValveApplicationMode.Steam, 1000, 1000, 600, ActuatorControl.Unknown), 2)
        Assert.Equal(0, DalvirixCalculations.CalculateKvCv(ValveApplicationMode.Steam, 1000, 0, 600, ActuatorControl.Unknown))
    End Sub

    <Fact>
    Public Sub DifferentialPressureDialogConvertsFeetOfHeadToPsi()
        TestEnvironment.EnsureStarted()
        Using frm As New frmCalcDifferentialPressure
            ' Initialize(10) must leave ConvertedPsi at 10, and text that is not a number must
            ' give 0 rather than an exception.
            frm.Initialize(10)
            Assert.Equal(10, frm.ConvertedPsi)
            Find(Of TextBox)(frm, "txtFtHead").Text = "abc"
            Assert.Equal(0, frm.ConvertedPsi)
        End Using
    End Sub

    <Fact>
    Public Sub FlowCalculatorGivesCubicMetresPerHourFromPowerAndDeltaT()
        TestEnvironment.EnsureStarted()
        Using frm As New frmCalculations
            frm.Initialize(DalvirixRegion.EU)
            Find(Of TextBox)(frm, "txtPower").Text = "10"
            Find(Of TextBox)(frm, "txtDeltaTEu").Text = "5"
            ' This is compared without a precision, so Flow must come out already rounded to two
            ' places; for water, 10 kW / (4.186 kJ/kg·K × 5 K) ≈ 0.478 kg/s ≈ 1.72 m³/h. Clearing
            ' ΔT must give 0 and disable the transfer button.
            Assert.Equal(1.72, frm.Flow)
            Assert.True(Find(Of Button)(frm, "btnTransferCalc").Enabled)
            Find(Of TextBox)(frm, "txtDeltaTEu").Text = ""
            Assert.Equal(0, frm.Flow)
            Assert.False(Find(Of Button)(frm, "btnTransferCalc").Enabled)
        End Using
    End Sub

#End Region

#Region " Customer information "

    <Fact>
    Public Sub CustomerInformationCancelGivesTheMainWindowBack()
        TestEnvironment.EnsureStarted()
        Using frm As frmValveSizer = Program.CreateMainForm()
            frm.AlreadyPromptUserToSave = True
            frm.Show()
            ' If the menu shows the dialog modally, the PerformClick below does not return until
            ' it closes; this Timer ticks inside that modal loop, waits until the dialog is
            ' visible, stops itself so Cancel is pressed only once, and then cancels.
            Dim tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick,
                Sub()
                    Dim dlg As frmCustomerInformation = Application.OpenForms.OfType(Of frmCustomerInformation).FirstOrDefault
                    If dlg Is Nothing OrElse Not dlg.Visible Then Return
                    tmr.Stop()
                    Find(Of Button)(dlg, "btnCancel").PerformClick()
                End Sub
            tmr.Start()
            frm.mnuCustomerInformation.PerformClick()
            Application.DoEvents()
            ' After Cancel the main window must be usable again, not left disabled.
            Assert.True(frm.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsSavedWithTheProxyOffKeepTheStoredHostAndPort()
        Using New IniSnapshot
            Using frm As frmValveSizer = OpenSchedule()
                Dim g As DalvirixGlobals = DalvirixGlobals.Current
                g.ProxyEnabled = False
                g.ProxyHost = "proxy.local"
                g.ProxyPort = 3128
                ' With the proxy off, pressing OK in Options must not clear the host and port that
                ' were stored before.
                WithDialog(Of frmOptions)(Sub() frm.mnuExtrasOptions.PerformClick(), Sub(f) Find(Of Button)(f, "btnOk").PerformClick())
                Assert.Equal("proxy.local", g.ProxyHost)
                Assert.Equal(3128, g.ProxyPort)
            End Using
        End Using
    End Sub

#End Region

#Region " Unit choice "

    <Fact>
    Public Sub SelectUnitsStoresLitresPerSecondAndBarWhichTheUnitsThenConvert()
        TestEnvironment.EnsureStarted()
        Dim g As DalvirixGlobals = DalvirixGlobals.Current
        ' The previous display units are kept and written back in Finally, because the dialog
        ' saves its choice into the shared ini file and units.
        Dim intOldFlow As FlowWaterUnits.Units = g.Units.FlowWater.DisplayUnit
        Dim intOldPressure As PressureUnits.Units = g.Units.Pressure.DisplayUnit
        Dim boolOldKvs As Boolean = g.Units.KvsSameAsFlowUnits
        Try
            Using frm As New frmSelectUnits
                frm.Show()
                Find(Of RadioButton)(frm, "optLitersPerSecond").Checked = True
                Find(Of RadioButton)(frm, "optBar").Checked = True
                Find(Of Button)(frm, "btnOK").PerformClick()
            End Using
            Assert.Equal("ls", g.IniFile.ReadEntry("Locale", DalvirixUnits.FLOW_UNIT_FIELD))
            Assert.Equal("bar", g.IniFile.ReadEntry("Locale", DalvirixUnits.PRESSURE_UNIT_FIELD))

            ' As after a restart: the stored choice is read back, and flows are shown and entered in l/s.
            Dim restarted As New DalvirixGlobals(DalvirixGlobals.ApplicationLocale.Windows, True, Program.INI_FILE_NAME)
            Assert.Equal(DalvirixFlowUnit.ls, restarted.GetFlowUnits())
            Assert.Equal(1, restarted.Units.ConvertFlowForDisplay(3.6, ValveApplicationMode.Water), 6)
            Assert.Equal(2.5, restarted.Units.ConvertPressureForDisplay(250), 6)
            Assert.Equal(250, restarted.Units.ConvertPressureForInternal(2.5), 6)
        Finally
            g.Units.SaveFlowUnits(intOldFlow)
            g.Units.SavePressureUnits(intOldPressure)
            g.Units.SaveKvsUnits(boolOldKvs.ToString)
            ' This reloads the display units from the entries just restored.
            g.Units.LoadUnitsForWin(g)
        End Try
    End Sub

    <Fact>
    Public Sub SelectUnitsAmStoresImperialAndShowsSteamInPoundsPerHour()
        TestEnvironment.EnsureStarted()
        Dim g As DalvirixGlobals = DalvirixGlobals.Current
        Dim oldUnits As DalvirixUnits = g.Units
        Dim intOldAmUnitType As DalvirixAmUnitType = g.AmUnitType
        Dim strOldEntry As String = g.IniFile.ReadEntry("Locale", DalvirixUnits.AM_UNIT_FIELD)
        Try
            ' A fresh DalvirixUnits is loaded for the dialog to change; the old object, AM unit
            ' type and raw ini entry are put back in Finally.
            g.Units = New DalvirixUnits
            g.Units.LoadUnitsForWin(g)
            Using frm As New frmSelectUnitsAm
                frm.Initialize()
                frm.Show()
                Find(Of RadioButton)(frm, "optImperial").Checked = True
                Find(Of Button)(frm, "btnOk").PerformClick()
            End Using
            Assert.Equal(DalvirixAmUnitType.Imperial, g.AmUnitType)
            Assert.Equal("Imperial", g.IniFile.ReadEntry("Locale", DalvirixUnits.AM_UNIT_FIELD))
            ' EU keeps steam internally in kg/h: 100 kg/h shows as 220.46 lb/h.
            Assert.Equal(220.46, g.Units.ConvertFlowSteamForDisplay(100), 2)
        Finally
            g.Units = oldUnits
            g.AmUnitType = intOldAmUnitType
            g.IniFile.WriteEntry("Locale", DalvirixUnits.AM_UNIT_FIELD, strOldEntry)
        End Try
    End Sub

#End Region

#Region " Language "

    <Fact>
    Public Sub ChangeLanguageToDeutschGivesGermanTextsAndALanguageWithoutRowsEnglish()
        TestEnvironment.EnsureStarted()
        Dim g As DalvirixGlobals = DalvirixGlobals.Current
        Dim intOldLanguage As DalvirixLanguage = g.Language
        Dim intOldCountry As DalvirixCountry = g.Country
        Dim boolOldLaParts As Boolean = g.IncludeLaParts
        Try
            ' Each tuple holds the language to pick and the expected texts of mnuFile and
            ' scheduleQty; Italian expects the English texts, and because it comes after German it
            ' also shows that no German text is left behind.
            For Each choice In {(DalvirixLanguage.DE, "Datei", "Menge"), (DalvirixLanguage.IT, "File", "Qty")}
                Using frm As New frmSelectRegionLanguage
                    frm.Initialize(True)
                    frm.Show()
                    ' The combo box item is chosen by the language's integer enum value.
                    Aldenor.Windows.Forms.SwComboBox.SelectSwListBoxItemIntegerValue(Find(Of ComboBox)(frm, "cbxLanguage"), CInt(choice.Item1))
                    Find(Of Button)(frm, "btnOK").PerformClick()
                End Using
                Assert.Equal(choice.Item1.ToString, g.IniFile.ReadEntry("Locale", "Language"))
                Assert.Equal(choice.Item2, DalvirixTextTranslations.GetText("mnuFile"))
                Assert.Equal(choice.Item3, DalvirixTextTranslations.GetText("scheduleQty"))
            Next
        Finally
            g.Language = intOldLanguage
            g.Country = intOldCountry
            g.SetLaParts(boolOldLaParts)
        End Try
    End Sub

#End Region

#Region " Discount rule "

    <Fact>
    Public Sub DiscountAbove1IsStoredAsAPercentageMultiplier()
        TestEnvironment.EnsureStarted()
        Dim g As DalvirixGlobals = DalvirixGlobals.Current
        Dim dblOld As Double = g.AirDiscountMultiplier
        Try
            ' 85 is above 1, so it is read as a percentage and kept as 0.85, both in memory and in
            ' the ini file's CustomerData section; the 1.0 default of ReadDouble only counts if
            ' the entry is missing.
            g.AirDiscountMultiplier = 85
            Assert.Equal(0.85, g.AirDiscountMultiplier)
            Assert.Equal(0.85, g.IniFile.ReadDouble("CustomerData", "DiscountAir", 1.0))
        Finally
            g.AirDiscountMultiplier = dblOld
        End Try
    End Sub

    <Fact>
    Public Sub ProjectWaterDiscountOverridesTheStoredOneAndSetsTheNetPrice()
        TestEnvironment.EnsureStarted()
        Dim g As DalvirixGlobals = DalvirixGlobals.Current
        Dim dblOld As Double = g.WaterDiscountMultiplier
        Dim intOldRegion As DalvirixRegion = g.Region
        Try
            g.WaterDiscountMultiplier = 0.9
            ' Indexing the globals by mode gives the multiplier in force: the stored 0.9 until a
            ' project multiplier of 0.6 is set, which then wins.
            Assert.Equal(0.9, g(ValveApplicationMode.Water))
            g.CurrentWaterDiscountMultiplier = 0.6
            Assert.Equal(0.6, g(ValveApplicationMode.Water))

            Dim dt As New DataTable(ValveApplicationMode.Water.ToString)
            For Each strColumn In {"BaseListPrice", "ListPrice", "PCodePrice", "NumTags", "NetPrice", "ExtendedPrice", "Qty"}
                dt.Columns.Add(strColumn, GetType(Double))
            Next
            ' The values follow the column order: base list 200, list 0, P-code 15, 1 tag, net and
            ' extended 0, and quantity 4.
            Dim sRow As New ScheduleRow(dt.Rows.Add(200, 0, 15, 1, 0, 0, 4))
            ' Outside the EU, list 200 + P-code 15 + tag 10 at 0.6 nets 135, 4 of them 540.
            g.Region = DalvirixRegion.AP
            sRow.UpdatePrices()
            Assert.Equal(135, sRow.NetPrice, 6)
            Assert.Equal(540, sRow.ExtendedPrice, 6)
        Finally
            g.Region = intOldRegion
            g.CurrentWaterDiscountMultiplier = 0
            g.WaterDiscountMultiplier = dblOld
        End Try
    End Sub

#End Region

End Class
