' Loads six part catalogs from the database, lets the user narrow each one with drop-down filters
' on its own tab, shows the matching rows in a grid, and exports chosen tabs to an Excel workbook.
' Initialize must run before the form is shown. It fills the tables, binds every tagged combo box,
' and builds one column-header list per tab. Tabs, Tables and Columnlists are parallel arrays,
' while FormatDataTable and GetRowFilter index them by a page's position in tcFilters, so the tab
' pages must be in the same order as the Tabs array. Any tab switch, combo change or column
' reconfiguration rebuilds the grid through SelectedIndexChanged, which runs FormatDataTable and
' GetRowFilter.
Imports System.Windows.Forms
Imports Aldenor.Data
Imports Aldenor.IO
Imports Aldenor.Office
Imports Aldenor.Types
Imports Aldenor.Windows.Forms

Public Class frmExportBuilder
    ''' <summary>
    ''' Each of the six catalog tables starts empty and is replaced by a query result in
    ''' InitializeDataTables; if a query fails, that table and those after it stay empty.
    ''' </summary>
    Public Property ValveAssemblyTable As New DataTable

    Public Property DamperActuatorTable As New DataTable

    Public Property ValveRetrofitTable As New DataTable

    Public Property DamperRetrofitTable As New DataTable

    Public Property PipingPackageTable As New DataTable

    Public Property AccessoriesTable As New DataTable

    ''' <summary>
    ''' Tab pages in the same order as Tables and Columnlists; filled by Initialize.
    ''' </summary>
    Public Property Tabs() As TabPage()

    ''' <summary>
    ''' The catalog tables in tab order; FormatDataTable returns Nothing until this is set.
    ''' </summary>
    Public Property Tables() As DataTable()

    ''' <summary>
    ''' One header list per tab; it drives which columns are shown or exported, in what order and
    ''' under what header text.
    ''' </summary>
    Public Property Columnlists() As ExportColumnHeaderList()


    ''' <summary>
    ''' Derived table that keeps one row per part number with the highest list price among price
    ''' rows already active today. The string ends at "ON PriceList.MfgPartNumber = " so each use
    ''' appends the column to join on. The date is fixed when the form object is created.
    ''' </summary>
    Private JoinPriceList As String = " INNER JOIN (SELECT MfgPartNumber, MAX(ListPrice) AS MaxListPrice FROM PriceList" &
        vbCrLf & " WHERE PriceList.ActiveDate <= " & DalvirixTable.StrSqlDate(Date.Now, DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows) &
        vbCrLf & " GROUP BY MfgPartNumber) AS PriceList ON PriceList.MfgPartNumber = "

    ''' <summary>
    ''' FROM/WHERE tails in tab order. InitializeDataTables uses them for the main queries, and
    ''' LoadDropDown reuses them for SELECT DISTINCT, so the drop-down values come from the same
    ''' rows as the table. All six keep Region=1; assemblies and damper actuators also fall inside
    ''' their active/obsolete date window; damper retrofit has no price join.
    ''' </summary>
    Private TableStrings() As String = {" FROM ((ValveAssemblies" &
        vbCrLf & JoinPriceList & "ValveAssemblies.MarketDescription) INNER JOIN ValveBodies ON ValveAssemblies.ValveMfgPartNumber=ValveBodies.MfgPartNumber)" &
        vbCrLf & " INNER JOIN Actuators ON ValveAssemblies.ActuatorMfgPartNumber=Actuators.MfgPartNumber" &
        vbCrLf & " WHERE ValveAssemblies.Region=1 AND Actuators.Region=1" &
        vbCrLf & " AND (AssemblyActiveDate IS NULL OR AssemblyActiveDate <= " & DalvirixTable.StrSqlDate(Date.Now, DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows) & ")" &
        vbCrLf & " AND (AssemblyObsoleteDate IS NULL OR AssemblyObsoleteDate >= " & DalvirixTable.StrSqlDate(Date.Now, DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows) & ")",
        " FROM Actuators" &
        vbCrLf & JoinPriceList & "Actuators.MfgPartNumber" &
        vbCrLf & " WHERE ActuatorDamper <> 0 AND Region=1" &
        vbCrLf & " AND (ActuatorActiveDate IS NULL OR ActuatorActiveDate <= " & DalvirixTable.StrSqlDate(Date.Now, DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows) & ")" &
        vbCrLf & " AND (ActuatorObsoleteDate IS NULL OR ActuatorObsoleteDate >= " & DalvirixTable.StrSqlDate(Date.Now, DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows) & ")",
        " FROM ValveRetrofit" &
        vbCrLf & JoinPriceList & "ValveRetrofit.Linkage" &
        vbCrLf & " WHERE Region=1",
        " FROM DamperRetrofit" &
        vbCrLf & " WHERE Region=1",
        " FROM PipingParts" &
        vbCrLf & JoinPriceList & "PipingParts.PartNumber" &
        vbCrLf & " WHERE Region=1",
        " FROM Accessories" &
        vbCrLf & JoinPriceList & "Accessories.MfgPartNumber" &
        vbCrLf & " WHERE Region=1"}

    ''' <summary>
    ''' Returns an empty string on success or the first query error; on error none of the tab, grid
    ''' or combo setup runs.
    ''' </summary>
    Public Function Initialize() As String
        Dim strError As String = String.Empty

        Dim conn As SwDbConnection = DalvirixGlobals.Current.DalvirixConnection
        strError = InitializeDataTables(conn)

        ' The empty branch leaves the error case to fall through to the return.
        If strError <> String.Empty Then

        Else
            Tabs = New TabPage() {Me.tpValveAssemblies, Me.tpDamperActuators, Me.tpValveRetrofit, Me.tpDamperRetrofit, Me.tpPipingPackage, Me.tpAccessories}
            Tables = New DataTable() {ValveAssemblyTable, DamperActuatorTable, ValveRetrofitTable, DamperRetrofitTable, PipingPackageTable, AccessoriesTable}
            ' ReDim (5) gives six slots, one per tab.
            ReDim Columnlists(5)

            For intCount = 0 To Tabs.Length - 1
                Dim dt As DataTable = Tables(intCount)

                ' populate drop-downs
                For Each ctrl As Control In Tabs(intCount).Controls
                    If TypeOf ctrl Is ComboBox Then
                        ' Combos with no Tag are not filters: they get no items and no change
                        ' handler.
                        If ctrl.Tag Is Nothing OrElse ctrl.Tag.ToString = String.Empty Then Continue For
                        LoadDropDown(CType(ctrl, ComboBox), TableStrings(intCount), dt, conn)
                        ' A change in any tagged filter refreshes the grid for the selected tab.
                        AddHandler CType(ctrl, ComboBox).SelectedIndexChanged, AddressOf SelectedIndexChanged
                    End If
                Next

                ' add all ExportColumnHeaders to the corresponding list
                Dim stringColumns As New List(Of DataColumn)

                ' grab all strings into a separate list
                For Each col As DataColumn In dt.Columns
                    ' Only string columns are candidates for the integer conversion below.
                    If col.DataType.Equals(GetType(String)) Then stringColumns.Add(col)
                Next

                ' turn all columns with integers into int columns
                For Each col As DataColumn In stringColumns
                    ' Price columns stay as fetched so the grid and FormatDataTable can treat them
                    ' as currency.
                    If col.ColumnName.Contains("Price") Then Continue For

                    Dim qualifies As Boolean = True 'default to true in case list is empty
                    For Each row As DataRow In dt.Rows
                        ' A column qualifies only when every row is numeric or null; "2", "10",
                        ' null qualifies, while a single "2A" keeps it a string.
                        If Not IsNumeric(row(col.ColumnName)) AndAlso Not IsDBNull(row(col.ColumnName)) Then
                            qualifies = False
                            Exit For
                        End If
                    Next

                    If qualifies Then
                        ' The old column is renamed to free its name, the integer copy is filled
                        ' row by row, moved to the old column's position and then the old one is
                        ' dropped, so column order stays unchanged.
                        Dim newCol As New DataColumn(col.ColumnName, GetType(Integer))
                        col.ColumnName &= "Old"
                        dt.Columns.Add(newCol)
                        For Each row As DataRow In dt.Rows
                            row(newCol) = SwInteger.Parse(row(col).ToString, 0, "")
                        Next
                        newCol.SetOrdinal(col.Ordinal)
                        dt.Columns.Remove(col)
                    End If
                Next

                ' add remaining columns into columnlist
                Dim currentCustoms As New ExportColumnHeaderList
                ' Headers are made here for every column, checked by default. DisplayText uses
                ' FormatColumnName so it matches the names FormatDataTable gives the filtered
                ' copy.
                For Each col As DataColumn In dt.Columns
                    Dim custom As New ExportColumnHeader
                    custom.DisplayText = FormatColumnName(col.ColumnName)
                    custom.Checked = True

                    currentCustoms.Add(custom)
                Next

                'enumerations
                Dim columnNames As New List(Of String)
                For Each col As DataColumn In dt.Columns
                    ' A column with a lookup table in the current region is an enumerated value
                    ' that gets a readable text column.
                    Dim lutValueMember As Data.LookUpTable = Data.LookUpTableDictionary.FindLookUpTable(col.ColumnName, DalvirixGlobals.Current.Region)
                    If lutValueMember Is Nothing Then
                        Continue For    'not a lookup table, continue
                    Else
                        columnNames.Add(col.ColumnName)
                    End If
                Next
                ' Afterwards each listed column has a companion named column & "Text", which the
                ' renaming below relies on.
                DalvirixTable.PopulateEnumerations(dt, columnNames.ToArray())
                For Each columnName As String In columnNames
                    ' Swaps names so the readable text takes the original name and the numeric
                    ' code survives as "...Enum". For example, ValvePattern becomes
                    ' ValvePatternEnum and ValvePatternText becomes ValvePattern. The existing
                    ' header for the original name then refers to the text.
                    dt.Columns(columnName).ColumnName = columnName & "Enum"
                    dt.Columns(columnName & "Text").ColumnName = columnName
                    dt.Columns(columnName).SetOrdinal(dt.Columns(columnName & "Enum").Ordinal)                                      'move the text column to the position of the enumeration column
                    Dim custom As New ExportColumnHeader
                    ' This display text must equal what FormatColumnName produces for the renamed
                    ' "...Enum" column, or FormatDataTable cannot find it to remove it. The hidden
                    ' column still holds the codes that GetRowFilter filters on.
                    custom.DisplayText = FormatColumnName(columnName) & " Enum"
                    custom.Hidden = True                 ' important but not something that the user should see

                    currentCustoms.Add(custom)
                Next
                Columnlists(intCount) = currentCustoms
            Next

            ' populate cbxType by hand
            cbxType.Items.Clear()
            ' The tag makes this combo filter the IsDamperActuator column. The blank first item
            ' leaves it unfiltered, and the "False"/"True" value texts feed the boolean branch of
            ' GetRowFilter.
            cbxType.Tag = "IsDamperActuator"
            cbxType.Items.Add(New SwListBoxItem("", ""))
            cbxType.Items.Add(New SwListBoxItem("Valve", "False"))
            cbxType.Items.Add(New SwListBoxItem("Actuator", "True"))

            'force columns to be hidden
            Columnlists(5).Find("Is Damper Actuator").Hidden = True

            ' These name SwListBoxItem properties.
            cbxType.DisplayMember = "DisplayMember"
            cbxType.ValueMember = "ValueMember"

            'force columns to be hidden
            Columnlists(0).Find("Pattern Flags").Hidden = True

            ' Fills the grid for the initially selected tab; the handler does not use its
            ' arguments.
            SelectedIndexChanged(Nothing, Nothing)

            SwDataGridView.FormatForReadOnlyTable(dgvFilteredParts, False, True, False)
            dgvFilteredParts.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            dgvFilteredParts.AutoGenerateColumns = True
        End If

        Return strError
    End Function

    ' this is a weird function that calls stuff and very little code
    ' the main reason this exists is that we don't want to end up having to download accessory tables if the export builder never gets called
    Private Function InitializeDataTables(conn As Aldenor.Data.SwDbConnection) As String
        ' Runs the six catalog queries in tab order. The first error jumps to the exit and leaves
        ' later tables empty, and that error string is returned.
        Dim strError As String = String.Empty

        Dim strQuery As String = String.Empty

        Dim dt As DataTable = New DataTable      ' temporary data table to hold the query results

        Dim boolThisLocaleIsWindows As Boolean = DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows

        ' DISTINCT collapses rows that the joins would duplicate; the tail in TableStrings(0)
        ' supplies the joins and filters.
        strQuery = "SELECT DISTINCT MarketDescription, ValveMfgPartNumber, ActuatorMfgPartNumber, ValveAssemblies.ActuatorValveCloseOff," &
                vbCrLf & " PriceList.MaxListPrice as ListPrice," &
                vbCrLf & " AssemblyDatasheet, ValveDescription, ValvePattern, ValvePatternFlags, ValveBodyStyle," &
                vbCrLf & " ValveConnection, ValveBodyMaterial, ValveBodyRating, ValveMediumLiquid, ValveMediumSteam, ValveBodySize, ValveCvRating," &
                vbCrLf & " ValveCvRating60, ValveMaxGpm, ValveMaxTemp, ValveBodyTrim, ValveMaxDiffPressureLiquid, ValveMaxDiffPressureSteam," &
                vbCrLf & " ValveFlow, ValveDN, ValveClosingPoint, ValvePipeSize, ValveDatasheet," &
                vbCrLf & " ValveNoDisc, ActuatorDescription, ActuatorPowerSourceFlags, ActuatorSignalRange," &
                vbCrLf & " ActuatorNemaRating, ActuatorProductLine, ActuatorSignal, ActuatorSignalSubType, ActuatorAuxSwitches," &
                vbCrLf & " ActuatorStrokeMovement, ActuatorConnection, ActuatorRunningTime, ActuatorDamperPreselect" &
                vbCrLf & TableStrings(0)

        dt = conn.ExecuteDataTable(strQuery, strError)
        ' Each step assigns its table only after a successful query, so a failed query never
        ' replaces a table.
        If strError <> String.Empty Then GoTo exit_function
        ValveAssemblyTable = dt

        strQuery = "SELECT Actuators.MfgPartNumber, ActuatorMarketDescription, ActuatorDescription," &
                vbCrLf & " PriceList.MaxListPrice as ListPrice," &
                vbCrLf & " ActuatorDatasheet, ActuatorPowerSourceFlags, ActuatorSignalRange, ActuatorNemaRating, ActuatorProductLine," &
                vbCrLf & " ActuatorSignal, ActuatorSignalSubType, ActuatorAuxSwitches, ActuatorStrokeMovement, ActuatorPositionFeedback," &
                vbCrLf & " ActuatorConnection, ActuatorRunningTime, ActuatorTorque, ActuatorForce, ActuatorRotationStroke, ActuatorDamperPreselect" &
                vbCrLf & TableStrings(1)

        dt = conn.ExecuteDataTable(strQuery, strError)
        If strError <> String.Empty Then GoTo exit_function
        DamperActuatorTable = dt

        ' ValveSize is aliased to ValveBodySize so this table uses the same column name as the
        ' assemblies table.
        strQuery = "SELECT ValveType, ValveCompany, ValveSeries, ValveBodyModel, ValveConfiguration," &
                vbCrLf & " ValveSize AS ValveBodySize, FlowType, BodyType, FailSafe, ActuatorSeries, ActuatorQty, CloseOffPsi," &
                vbCrLf & " CloseOffPsiAfbx, Linkage, LinkageDescription, LinkageSeries," &
                vbCrLf & " PriceList.MaxListPrice as ListPrice" &
                vbCrLf & TableStrings(2)

        dt = conn.ExecuteDataTable(strQuery, strError)
        If strError <> String.Empty Then GoTo exit_function
        ValveRetrofitTable = dt

        strQuery = "SELECT Manufacture, Series, CompetitorModel, DalvirixSeries, FailSafe, PowerSupply, ControlSignal," &
                vbCrLf & " Torque, Feedback, AuxilarySwitch, Runtime, IsFireAndSmoke" &
                vbCrLf & TableStrings(3)

        dt = conn.ExecuteDataTable(strQuery, strError)
        If strError <> String.Empty Then GoTo exit_function
        DamperRetrofitTable = dt

        strQuery = "SELECT PartType, Nomenclature, PartNumber, Description, DalvirixDescription, Standard, BodySize, BodyType," &
                vbCrLf & " PriceList.MaxListPrice as ListPrice," &
                vbCrLf & " TailSize, TailType, PtPort, PipeSize, PipeLength, PipeType, Venturi, Extension" &
                vbCrLf & TableStrings(4)

        dt = conn.ExecuteDataTable(strQuery, strError)
        If strError <> String.Empty Then GoTo exit_function
        PipingPackageTable = dt

        ' The aliases reuse names from the valve and actuator tables. IsDamperActuator is computed
        ' as a comparison that the database returns as a number, which
        ' ConvertIntegerColumnToBoolean accepts only as Integer or Int16.
        strQuery = "SELECT Accessories.MfgPartNumber, Description, ProductType," &
                vbCrLf & " ActuatorFamilies AS ActuatorProductLine, ValveFamilies AS ValveBodyStyle, Datasheet," &
                vbCrLf & " PriceList.MaxListPrice as ListPrice," &
                vbCrLf & " ProductType='Damper Accessory' AS IsDamperActuator" &
                vbCrLf & TableStrings(5)

        dt = conn.ExecuteDataTable(strQuery, strError)
        If strError <> String.Empty Then GoTo exit_function
        ' Makes the column Boolean so the cbxType filter can be written as "IsDamperActuator =
        ' True" or "= False".
        ConvertIntegerColumnToBoolean(dt, "IsDamperActuator")
        AccessoriesTable = dt

exit_function:
        Return strError
    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The combo's Tag names the column. A column backed by a lookup table binds to the lookup
    ''' values; a tag with ";" leaves the combo's items untouched; any other column binds to the
    ''' distinct values read from the database.
    ''' </summary>
    Private Function LoadDropDown(cbx As ComboBox, strFrom As String, dt As DataTable, conn As Aldenor.Data.SwDbConnection) As String
        Dim strError As String = String.Empty
        Dim strColumnName As String = cbx.Tag.ToString

        ' The flags column is filtered by pattern values, so the pattern lookup supplies its
        ' choices while the Tag still names the flags column for GetRowFilter.
        If strColumnName = "ValvePatternFlags" Then strColumnName = "ValvePattern" 'display only valve pattern

        Dim lut As Data.LookUpTable = Data.LookUpTableDictionary.FindLookUpTable(strColumnName, DalvirixGlobals.Current.Region)
        If lut IsNot Nothing Then
            cbx.Items.Clear()
            ' The integer values found in dt's column are used to build a filtered copy of the
            ' lookup table.
            Dim listValues As List(Of Integer) = DalvirixPartSelector.GetFilterValuesForLookupTable(strColumnName, dt, strColumnName, Nothing)
            lut = DalvirixPartSelector.GetFilteredLookupTable(strColumnName, listValues)
            ' A blank entry with value -1 at the top gives an empty Text, which GetRowFilter
            ' treats as no filter.
            lut.Insert(0, New Data.LookUpValue(-1, ""))
            cbx.DisplayMember = "DisplayText"
            cbx.ValueMember = "Value"
            cbx.DataSource = lut
            cbx.SelectedIndex = -1
        Else
            ' Here the items come with the combo itself; GetRowFilter picks one of the tag's
            ' columns from the selected index.
            If strColumnName.Contains(";") Then     ' returns to the calling sub because there is no dropdown to be populated
                Return strError
            Else
                cbx.Items.Clear()
                ' The same FROM tail as the main query keeps the choices within the rows the table
                ' actually holds.
                Dim strQuery As String = "SELECT DISTINCT " & strColumnName & strFrom & " ORDER BY " & strColumnName
                Dim dtTemp As System.Data.DataTable = conn.ExecuteDataTable(strQuery, strError)
                ' Unlike the check in Initialize, a null here counts as non-numeric and keeps the
                ' column as strings. Converting lets the view sort numbers by value: as strings,
                ' "10" sorts before "2", as integers 2 comes before 10.
                If dtTemp.Columns(strColumnName).DataType.Equals(GetType(String)) Then
                    Dim qualifies As Boolean = True 'default to true in case list is empty
                    For Each row As DataRow In dtTemp.Rows
                        If Not IsNumeric(row(strColumnName)) Then
                            qualifies = False
                            Exit For
                        End If
                    Next

                    If qualifies Then
                        Dim NewTable As New DataTable
                        NewTable.Columns.Add(strColumnName, GetType(Integer))
                        For Each row As DataRow In dtTemp.Rows
                            Dim newRow As DataRow = NewTable.NewRow
                            newRow(strColumnName) = SwInteger.Parse(row(strColumnName).ToString, 0, "")
                            NewTable.Rows.Add(newRow)
                        Next
                        dtTemp = NewTable
                    End If
                End If
                Dim newView As New DataView(dtTemp)
                newView.Sort = strColumnName
                dtTemp = newView.ToTable
                ' The blank first row is the "no filter" choice.
                dtTemp.Rows.InsertAt(dtTemp.NewRow, 0)
                ' Display and value are the same column, so the selected Text is the value
                ' GetRowFilter quotes.
                cbx.DisplayMember = strColumnName
                cbx.ValueMember = strColumnName
                cbx.DataSource = dtTemp
            End If
        End If
        Return strError
    End Function

    ''' <summary>
    ''' Edits the header list of the selected tab in a dialog; on OK the list is replaced and the
    ''' grid is rebuilt.
    ''' </summary>
    Private Sub btnConfigure_Click(sender As Object, e As EventArgs) Handles btnConfigure.Click
        ' call config screen
        Dim frmColumns As New frmConfigureColumns
        frmColumns.Icon = Me.Icon
        frmColumns.Initialize(Columnlists(tcFilters.SelectedIndex))
        frmColumns.ShowDialog()
        If frmColumns.DialogResult = DialogResult.OK Then Columnlists(tcFilters.SelectedIndex) = frmColumns.listCustomHeaders : SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Dim strError As String = String.Empty
        Dim listDTs As New List(Of DataTable)
        Dim listSheets As New List(Of String)
        ' The hourglass is turned off after the workbook is built, before any error message
        ' appears.
        Windows.Forms.SwForm.HourglassOn(Me)

        ' populate list of data tables to export, for each box that is checked
        For Each tp As TabPage In tcFilters.TabPages
            ' Each tab whose "UseInExport" box is checked adds a filtered copy with prices as
            ' currency text, plus its tab text as the sheet name.
            If IsCheckboxUseInExportChecked(tp) Then
                listDTs.Add(FormatDataTable(tp, True))
                listSheets.Add(tp.Text)
            End If
        Next

        ' if nothing got checked, open the data table that is currently selected
        If listSheets.Count = 0 Then
            ' With no box checked, only the visible tab is exported.
            listDTs.Add(FormatDataTable(Me.tcFilters.SelectedTab, True))
            listSheets.Add(Me.tcFilters.SelectedTab.Text)
        End If

        ' A unique temp name in the application's Temp folder; the folder is created if needed.
        Dim strTempFileName As String = SwFile.TempFileGetName(DalvirixGlobals.Current.ApplicationPath(True) & "Temp", "Export", "")
        SwDirectory.DirectoryEnsureExists(SwFile.FileSpecPath(strTempFileName, True))
        ' The workbook opens visible and is not saved, because the save name is empty.
        OpenWorkbookFromDataTables(listDTs, strTempFileName, "", listSheets, True, strError)

        Windows.Forms.SwForm.HourglassOff(Me, False)
        If strError <> String.Empty Then MessageBox.Show(Me, strError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Uses the first CheckBox whose name contains "UseInExport"; a page without one is never
    ''' exported through the checkbox loop.
    ''' </summary>
    Private Function IsCheckboxUseInExportChecked(tp As TabPage) As Boolean
        For Each ctrl As Control In tp.Controls
            If TypeOf ctrl Is CheckBox AndAlso ctrl.Name.Contains("UseInExport") Then
                Return CType(ctrl, CheckBox).Checked
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Handles tab changes and, through Initialize, every tagged combo change.
    ''' </summary>
    Private Sub SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcFilters.SelectedIndexChanged
        ' Columns are cleared so AutoGenerateColumns rebuilds them for the new table's shape.
        Me.dgvFilteredParts.Columns.Clear()
        Me.dgvFilteredParts.DataSource = FormatDataTable(tcFilters.SelectedTab, False)
        For Each col As DataGridViewColumn In dgvFilteredParts.Columns
            ' Only the first column with "Price" in its name gets currency format; the grid
            ' receives numeric prices because formatting is off here.
            If col.Name.Contains("Price") Then
                col.DefaultCellStyle.Format = "C2"
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Exit For
            End If
        Next
        txtRowCount.Text = "Records Found = " & dgvFilteredParts.RowCount
    End Sub

    Private Function FormatDataTable(tp As TabPage, boolFormatPrices As Boolean) As DataTable
        ' The page index selects both the table and its header list.
        Dim index As Integer = tcFilters.TabPages.IndexOf(tp)
        ' Before Initialize succeeds there is no table, so the caller gets Nothing.
        If Tables Is Nothing OrElse Tables(index) Is Nothing Then Return Nothing
        Dim dt As DataTable = Tables(index)

        Dim dvFiltered As New DataView(dt)
        dvFiltered.RowFilter = GetRowFilter(tp)
        ' ToTable copies the filtered rows, so the renaming and removal below never touch the
        ' stored table.
        dt = dvFiltered.ToTable

        ' convert prices to currency
        If boolFormatPrices Then
            Dim priceColumn As DataColumn = Nothing
            For Each col As DataColumn In dt.Columns
                If col.ColumnName.Contains("Price") Then priceColumn = col : Exit For
            Next

            ' The numeric price column is swapped for a string column of formatted currency at the
            ' same position, using the same rename-add-move-remove order as the integer conversion
            ' in Initialize.
            If priceColumn IsNot Nothing Then
                Dim strColumnName As String = priceColumn.ColumnName
                priceColumn.ColumnName &= "Old"
                Dim newCol As New DataColumn(strColumnName, GetType(String))
                dt.Columns.Add(newCol)
                For Each row As DataRow In dt.Rows
                    row(newCol) = SwString.StrFormatCurrency(row(priceColumn).ToString)
                Next
                newCol.SetOrdinal(priceColumn.Ordinal)
                dt.Columns.Remove(priceColumn)
            End If
        End If

        'format column names
        For Each col As DataColumn In dt.Columns
            ' Renaming to formatted names lets the header list match columns by DisplayText.
            col.ColumnName = FormatColumnName(col.ColumnName)
        Next

        ' show/hide columns
        Dim listColumns As ExportColumnHeaderList = Columnlists(tcFilters.TabPages.IndexOf(tp))

        Dim removed As Integer = 0
        ' Each entry's DisplayText must name a column of dt, because Remove and the indexer look
        ' it up by name. Kept entries move to their list position minus the entries removed so
        ' far. For [A, B hidden, C], A goes to 0, B is removed, and C goes to 2-1=1. Columns with
        ' no header entry end up after them.
        For Each col As ExportColumnHeader In listColumns
            If col.Hidden OrElse Not col.Checked Then
                dt.Columns.Remove(col.DisplayText)
                removed += 1
            Else
                dt.Columns(col.DisplayText).SetOrdinal(listColumns.IndexOf(col) - removed)
                ' The final name comes from the header, so a renamed header shows up in the grid
                ' and the export.
                dt.Columns(col.DisplayText).ColumnName = col.GetHeaderText
            End If
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Builds a DataView row filter that ANDs one clause for each tagged combo with non-empty text.
    ''' </summary>
    Private Function GetRowFilter(tp As TabPage) As String
        Dim rowFilter As String = String.Empty
        Dim intIndex As Integer = tcFilters.TabPages.IndexOf(tp)
        'shortens the process of getting the row filter by getting the enumeration instead of the actual string
        For Each ctrl As Control In tp.Controls
            If TypeOf ctrl Is ComboBox Then
                Dim cbx As ComboBox = CType(ctrl, ComboBox)
                If cbx.Tag Is Nothing Then Continue For
                If cbx.Text = String.Empty Then Continue For

                Dim columnName As String = cbx.Tag.ToString
                ' A lookup-backed column has an "...Enum" companion, so the filter compares the
                ' numeric code instead of the text.
                If Tables(intIndex).Columns.Contains(columnName & "Enum") Then columnName &= "Enum"

                If rowFilter <> String.Empty Then rowFilter &= " AND "

                If TypeOf cbx.SelectedItem Is Data.LookUpValue Then
                    Dim cbxValueMember As Data.LookUpValue = CType(cbx.SelectedItem, Data.LookUpValue)
                    ' Integer columns compare directly, for example "ValvePatternEnum = 3". Other
                    ' columns are treated as pipe-delimited lists, so "ValvePatternFlags LIKE
                    ' '%|3|%'" matches "|1|3|".
                    If Tables(intIndex).Columns(columnName).DataType.Equals(GetType(Integer)) Then
                        rowFilter &= columnName & " = " & cbxValueMember.Value
                    Else
                        rowFilter &= columnName & " LIKE '%|" & cbxValueMember.Value & "|%'"
                    End If
                Else
                    ' For a tag "A;B" with the second real item selected (index 2), the column is
                    ' B.
                    If columnName.Contains(";") Then
                        Dim listSplit As New List(Of String)
                        listSplit.AddRange(columnName.Split(";"c))
                        columnName = listSplit.Item(cbx.SelectedIndex - 1)          ' subtract 1 because of the "All Selection" at the top of the list
                    End If
                    ' A SwListBoxItem supplies "True" or "False" directly; otherwise any text
                    ' except "false" filters on True.
                    If Tables(intIndex).Columns(columnName).DataType.Equals(GetType(Boolean)) Then
                        Dim strBooleanValue As String = (cbx.Text.ToLower <> "false").ToString
                        If cbx.SelectedItem.GetType Is GetType(SwListBoxItem) Then
                            strBooleanValue = CType(cbx.SelectedItem, SwListBoxItem).ValueText
                        End If
                        rowFilter &= columnName & " = " & strBooleanValue
                    Else
                        ' Single quotes are doubled for the filter syntax, so O'Neil becomes
                        ' 'O''Neil'.
                        rowFilter &= columnName & " = '" & cbx.Text.Replace("'", "''") & "'"
                    End If
                End If
            End If
        Next
        Return rowFilter
    End Function

    ''' <summary>
    '''  Copy data tables to OLE DB ranges on a new workbook and open workbook
    ''' </summary>
    ''' <param name="listDt">A list of the data tables to be exported</param>
    ''' <param name="strTempFileName">The temporary file to create and write each data table to a csv file</param>
    ''' <param name="strSaveAsFileName">The file to save to after appending each data table.</param>
    ''' <param name="listWorksheetTabNames">The worksheet tab names for the data tables.</param>
    ''' <param name="boolMakeVisible">Whether to make the workbook visible.</param>
    ''' <param name="strError">The error will be returned if one occurs.</param>
    ''' <returns>The workbook is returned so that the calling procedure can modify or display it.</returns>
    ''' <remarks></remarks>
    Public Shared Function OpenWorkbookFromDataTables(listDt As List(Of DataTable), strTempFileName As String, strSaveAsFileName As String, _
                                                      listWorksheetTabNames As List(Of String), boolMakeVisible As Boolean, ByRef strError As String) As Microsoft.Office.Interop.Excel.Workbook
        ' A CSV name and an .xls name are both derived from the temp name; each table passes
        ' through the CSV file before being saved as .xls.
        Dim strCsvFileName As String = SwString.StrEnsureSuffix(strTempFileName, ".csv", False)
        strTempFileName = SwString.StrEnsureSuffix(strTempFileName, ".xls", False)

        Dim wb As Microsoft.Office.Interop.Excel.Workbook = Nothing

        ' With no tables, the method returns before Excel is started.
        If listDt.Count = 0 Then Return Nothing

        ' If the list of tab names is not as long as the list of data tables, fill the list of tab names with empty strings.
        If listWorksheetTabNames.Count < listDt.Count Then listWorksheetTabNames.AddRange(SwList.Repeat(String.Empty, listDt.Count - listWorksheetTabNames.Count))

        ' Open an instance of Excel.
        Dim app As New Microsoft.Office.Interop.Excel.Application

        ' One Excel instance serves all tables. The first CSV workbook becomes the result and the
        ' sheets of later ones are copied into it.
        For intCount As Integer = 0 To listDt.Count - 1
            ' Write the data table to the open instance of Excel.
            Dim strCsv As String = SwDataTable.ToCsvString(listDt(intCount), False, Nothing, False, 0, -1, False, "; ")
            Dim wbCsv As Microsoft.Office.Interop.Excel.Workbook = SwExcel.Application.OpenCsvFromString(strCsv, strCsvFileName, strError, app)
            ' On failure, the result workbook is closed without saving and Excel quits; strError
            ' is passed by reference so the caller can report it.
            If wbCsv Is Nothing Then
                If wb IsNot Nothing Then wb.Close(False)
                app.Quit()
                Return Nothing
            End If

            ' Bold the header row and autofit the cells.
            Dim wshCsv As Microsoft.Office.Interop.Excel.Worksheet = SwExcel.Workbook.GetActiveWorksheet(wbCsv)
            If wshCsv Is Nothing Then
                wbCsv.Close(False)
                If wb IsNot Nothing Then wb.Close(False)
                app.Quit()
                Return Nothing
            End If

            ' Deleting first keeps SaveAs from meeting an existing file.
            SwFile.FileDelete(strTempFileName, False, "")
            wbCsv.SaveAs(strTempFileName)

            SwExcel.ManualReports.CsvBoldHeadingRow(wshCsv, 1, True)
            SwExcel.Range.AutoFitColumns(wshCsv, 1, listDt(intCount).Columns.Count, 150.0, False)

            If wb Is Nothing Then
                wb = wbCsv
                ' After the first table, later CSV workbooks are saved under a different name, so
                ' they never overwrite the kept workbook's file; for example, Export1.xls becomes
                ' Export1Temp.xls.
                strTempFileName = strTempFileName.Replace(".xls", "Temp.xls")
                SwExcel.Worksheet.SetWorksheetName(wshCsv, listWorksheetTabNames(intCount))
            Else
                ' The sheet is copied into the result under its tab name, and its own workbook is
                ' closed without saving.
                SwExcel.Worksheet.DuplicateWorksheet(wshCsv, wb, listWorksheetTabNames(intCount), True, "")
                wbCsv.Close(False)
            End If
        Next

        ' Removes the file at the current temp name; the result workbook's own file is left alone.
        SwFile.FileDelete(strTempFileName, False, "")

        ' wb is set here because at least one table was processed.
        If boolMakeVisible Then wb.Application.Visible = True

        ' Saving happens only when a target name is given; the export button passes none.
        If strSaveAsFileName <> String.Empty Then
            ' Save the workbook to the requested file.
            strError = SwExcel.Workbook.SaveAs(wb, strSaveAsFileName, False, CType(-1, Microsoft.Office.Interop.Excel.XlFileFormat))
        End If

        SwExcel.Application.KillAllDeadInstances()

        Return wb
    End Function

    ''' <summary>
    '''   Shave "Valve", then subsequently Actuator, or Default, from a column name if the remaining column name is not an approved member
    ''' </summary>
    ''' <param name="strColumnName"></param>
    Private Function FormatColumnName(strColumnName As String) As String
        ' For example, ValveBodySize becomes BodySize, while ValveDescription keeps its prefix
        ' because "Description" is standard, so it cannot collide with ActuatorDescription. "Enum"
        ' is ignored in the check, so ValveDescriptionEnum keeps its prefix as well.
        Dim standardColumns As New List(Of String)
        standardColumns.AddRange({"MfgPartNumber", "Datasheet", "Description", "Connection", "Series"})

        If strColumnName.StartsWith("Valve") AndAlso Not standardColumns.Contains(strColumnName.Substring(5).Replace("Enum", String.Empty)) Then
            strColumnName = strColumnName.Substring(5)
        ElseIf strColumnName.StartsWith("Actuator") AndAlso Not standardColumns.Contains(strColumnName.Substring(8).Replace("Enum", String.Empty)) Then
            strColumnName = strColumnName.Substring(8)
        End If

        strColumnName = SwString.StrUncram(strColumnName)
        Return strColumnName
    End Function

    ''' <summary>
    ''' Returns an error message instead of throwing when the column is missing or not an integer
    ''' type. Otherwise the column is replaced by a Boolean column with the same name, added at the
    ''' end of the table.
    ''' </summary>
    Public Shared Function ConvertIntegerColumnToBoolean(dt As DataTable, strFieldName As String) As String
        Dim strError As String = String.Empty  ' Presume success.

        ' Get references to the boolean column and its converting column.
        If Not SwDataTable.HasColumn(dt, strFieldName) Then Return "Column '" & strFieldName & "' does not exist in the data table."
        Dim dcInteger As DataColumn = dt.Columns(strFieldName)
        If dcInteger.DataType IsNot GetType(Integer) AndAlso dcInteger.DataType IsNot GetType(Int16) Then Return "Column '" & strFieldName & "' is not of type Integer."

        Dim strConvertingColumn As String = strFieldName & "_Converting"

        ' A temporary "_Converting" name avoids a clash with the column being replaced until that
        ' column is removed.
        Dim dcBool As DataColumn = AddDataColumn(dt, strConvertingColumn & ":Boolean", ":")

        ' Convert the data in the converting column.
        For Each dr As DataRow In dt.Rows
            dr(dcBool) = (CInt(dr(dcInteger)) <> 0) ' Converts any non-zero value to true, and zero to false.
        Next

        dt.AcceptChanges()
        dt.Columns.Remove(dcInteger)

        dcBool.ColumnName = strFieldName

        Return strError
    End Function

    Public Shared Function AddDataColumn(dt As DataTable, strFieldNameAndType As String, Optional strSeparator As String = ":") As DataColumn
        ' The spec is "Name:Type", with ":" as the default separator. For example,
        ' "X_Converting:Boolean" adds X_Converting of type System.Boolean; Integer and Date map to
        ' Int32 and DateTime.
        Dim strColumnName As String = SwString.StrLeftBeforeString(strFieldNameAndType, strSeparator, strFieldNameAndType)
        Dim strFieldType As String = SwString.StrRightAfterString(strFieldNameAndType, strSeparator, "")
        If strFieldType = "Integer" Then strFieldType = "Int32"
        If strFieldType = "Date" Then strFieldType = "DateTime"

        Try
            ' Add the field to the result DataTable.
            Dim typeColumn As Type = Type.ReflectionOnlyGetType("System." & strFieldType & ", mscorlib", True, True)
            Return dt.Columns.Add(strColumnName, typeColumn)

        Catch ex As Exception
            Return Nothing

        End Try
    End Function

    Private Sub frmExportBuilder_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Restores the saved window size from the INI file; FormClosing writes it back.
        SwForm.LoadFormSizeFromIniFile(Me, DalvirixGlobals.Current.IniFile, "", True, -1, -1)
    End Sub

    Private Sub frmExportBuilder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SwForm.SaveFormSizeToIniFile(Me, DalvirixGlobals.Current.IniFile, "")
    End Sub
End Class
