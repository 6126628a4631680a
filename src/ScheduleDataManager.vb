' Keeps one DataTable per schedule kind and the column-header lists that shape and customise them.
' The constructor loads the master headers from the database and applies saved column choices from
' the ini file to the per-schedule custom lists. It then builds each table from those headers plus
' fixed bookkeeping columns. Add methods create a detached row, let ScheduleRow fill it and then
' append it, while delete and move keep assembly positions contiguous. Tables are written to XML
' under a Schedules element and read back, with valve and actuator rows relinked and missing or
' archived parts collected.
Option Explicit On
Imports Aldenor.Data
Imports Aldenor.IO
Imports Aldenor.Types
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml
Imports Aldenor.Xml

Public Class ScheduleDataManager

    ''' <summary>
    ''' The master header list. LoadColumnHeaders replaces it with the database list. Every table's
    ''' data columns and every custom list are derived from it, so it must be filled before any of
    ''' them are built.
    ''' </summary>
    Private mvarColumnHeaders As New ScheduleColumnHeaderList

#Region "Custom Columns"
    ''' <summary>
    ''' Each custom list holds clones of the master headers visible for one schedule. Checked marks
    ''' the columns the user chose, and the list order is the display order that GetColumns returns
    ''' for the Custom set.
    ''' </summary>
    Private mvarCustomDamperActuatorColumns As ScheduleColumnHeaderList
    Private mvarCustomOrderWaterColumns As ScheduleColumnHeaderList
    Private mvarCustomPressureIndependentColumns As ScheduleColumnHeaderList
    Private mvarCustomRetrofitColumns As ScheduleColumnHeaderList
    Private mvarCustomSteamColumns As ScheduleColumnHeaderList
    Private mvarCustomWaterColumns As ScheduleColumnHeaderList
    Private mvarCustomPipingColumns As ScheduleColumnHeaderList
    Private mvarCustomCombinedColumns As ScheduleColumnHeaderList

    Public Property CustomPressureIndependentColumns As ScheduleColumnHeaderList
        Get
            Return mvarCustomPressureIndependentColumns
        End Get
        Set(ByVal value As ScheduleColumnHeaderList)
            mvarCustomPressureIndependentColumns = value
        End Set
    End Property

    Public Property CustomSteamColumns As ScheduleColumnHeaderList
        Get
            Return mvarCustomSteamColumns
        End Get
        Set(ByVal value As ScheduleColumnHeaderList)
            mvarCustomSteamColumns = value
        End Set
    End Property

    Public Property CustomWaterColumns As ScheduleColumnHeaderList
        Get
            Return mvarCustomWaterColumns
        End Get
        Set(ByVal value As ScheduleColumnHeaderList)
            mvarCustomWaterColumns = value
        End Set
    End Property

    Public Property CustomOrderWaterColumns As ScheduleColumnHeaderList
        Get
            Return mvarCustomOrderWaterColumns
        End Get
        Set(ByVal value As ScheduleColumnHeaderList)
            mvarCustomOrderWaterColumns = value
        End Set
    End Property

    Public Property CustomDamperActuatorColumns As ScheduleColumnHeaderList
        Get
            Return mvarCustomDamperActuatorColumns
        End Get
        Set(ByVal value As ScheduleColumnHeaderList)
            mvarCustomDamperActuatorColumns = value
        End Set
    End Property

    Public Property CustomRetrofitColumns As ScheduleColumnHeaderList
        Get
            Return mvarCustomRetrofitColumns
        End Get
        Set(ByVal value As ScheduleColumnHeaderList)
            mvarCustomRetrofitColumns = value
        End Set
    End Property

    Public Property CustomPipingColumns As ScheduleColumnHeaderList
        Get
            Return mvarCustomPipingColumns
        End Get
        Set(ByVal value As ScheduleColumnHeaderList)
            mvarCustomPipingColumns = value
        End Set
    End Property

    Public Property CustomCombinedColumns As ScheduleColumnHeaderList
        Get
            Return mvarCustomCombinedColumns
        End Get
        Set(ByVal value As ScheduleColumnHeaderList)
            mvarCustomCombinedColumns = value
        End Set
    End Property


#End Region

    ''' <summary>
    ''' These table fields are assigned only through their properties, which CreateDataTables passes
    ''' ByRef to InitializeDataTable.
    ''' </summary>
    Private mvarDamperActuatorSchedule As DataTable

    Private mvarPressureIndependentSchedule As DataTable

    Private mvarRetrofitSchedule As DataTable

    ''' <summary>
    ''' Every table built by CreateDataTables is registered here in creation order, and
    ''' GetAllScheduleRows walks this list.
    ''' </summary>
    Private mvarScheduleTables As New List(Of DataTable)


    Private mvarSteamSchedule As DataTable

    Private mvarWaterSchedule As DataTable

    Private mvarPipingSchedule As DataTable

    Private mvarCombinedSchedule As DataTable

    ''' <summary>
    ''' The order matters: CreateDataTables reads ColumnHeaders to decide each table's columns, so
    ''' LoadColumnHeaders must run first.
    ''' </summary>
    Public Sub New()
        LoadColumnHeaders()
        CreateDataTables()
    End Sub

    ''' <summary>
    ''' A property passed ByRef in VB is copied back through its setter when the call returns, so
    ''' each new DataTable reaches its property and backing field. The nine tables are registered in
    ''' ScheduleTables in exactly this order.
    ''' </summary>
    Private Sub CreateDataTables()
        InitializeDataTable(WaterSchedule, ScheduleTableName.Water)
        InitializeDataTable(SteamSchedule, ScheduleTableName.Steam)
        InitializeDataTable(PressureIndependentSchedule, ScheduleTableName.PressureIndependent)
        InitializeDataTable(DamperActuatorSchedule, ScheduleTableName.DamperActuator)
        InitializeDataTable(RetrofitSchedule, ScheduleTableName.Retrofit)
        InitializeDataTable(PipingSchedule, ScheduleTableName.Piping)
        InitializeDataTable(CombinedSchedule, ScheduleTableName.Combined)
        InitializeDataTable(SensorsSchedule, ScheduleTableName.Sensors)
        InitializeDataTable(QuickQuoteSchedule, ScheduleTableName.QuickQuote)

    End Sub

    ''' <summary>
    ''' Always builds a new table from the master headers, registers it and hooks the dirty flag.
    ''' The lambdas ignore the sender and event arguments, so any row change in any registered table
    ''' marks the project as changed.
    ''' </summary>
    Private Sub InitializeDataTable(ByRef dt As DataTable, ByVal intScheduleTableName As ScheduleTableName)
        InitializeDataTable(dt, ColumnHeaders, intScheduleTableName, True)
        ScheduleTables.Add(dt)
        ' A row added, edited, moved or deleted leaves changes to save.
        AddHandler dt.RowChanged, Sub() DalvirixGlobals.Current.ProjectIsDirty = True
        AddHandler dt.RowDeleted, Sub() DalvirixGlobals.Current.ProjectIsDirty = True
    End Sub

    ''' <summary>
    ''' Gives dt the schedule columns of intScheduleTableName; boolNewTable starts a new table,
    ''' otherwise the columns dt lacks are added to it.
    ''' </summary>
    Public Shared Sub InitializeDataTable(ByRef dt As DataTable, ByVal listColumnHeaders As ScheduleColumnHeaderList,
                                          ByVal intScheduleTableName As ScheduleTableName, ByVal boolNewTable As Boolean)
        ' With boolNewTable the caller's variable is replaced by a fresh table. The table name is
        ' the enum member's text, so ScheduleTableName.Water gives "Water".
        If boolNewTable Then
            dt = New DataTable
            dt.TableName = intScheduleTableName.ToString
        End If
        ' A header contributes its Datasource as a column only if it belongs to this schedule and
        ' the column is not already there. Columns added by name alone get the String type, so
        ' header data columns are untyped text.
        For Each cHeader As ScheduleColumnHeader In listColumnHeaders
            If cHeader.HasScheduleTable(intScheduleTableName) AndAlso Not dt.Columns.Contains(cHeader.Datasource) Then
                dt.Columns.Add(cHeader.Datasource)
            End If
        Next
        ' ActuatorMfgPartNumber exists in every table even when no header supplies it. The
        ' Contains check avoids adding a duplicate name when a header already created it.
        If Not dt.Columns.Contains("ActuatorMfgPartNumber") Then
            dt.Columns.Add("ActuatorMfgPartNumber")
        End If
        ' These fixed columns carry row bookkeeping used elsewhere in this class. PosNumeric
        ' drives sorting and range filters when renumbering and moving, IsAccessory separates
        ' assemblies from accessory lines, AssemblyId is the key FindRow searches, and ValveRow
        ' and ActuatorRow hold DataRow objects, not text.
        dt.Columns.Add("BaseListPrice", GetType(Double))
        dt.Columns.Add("PosNumeric", GetType(Double))
        dt.Columns.Add("ValveRow", GetType(Object))
        dt.Columns.Add("ActuatorRow", GetType(Object))
        dt.Columns.Add("SetupCodeId")
        dt.Columns.Add("SetupCodeKey")
        dt.Columns.Add("IsAccessory", GetType(Boolean))
        dt.Columns.Add("ParentAssembly", GetType(Guid))
        dt.Columns.Add("AssemblyId", GetType(Guid))
        dt.Columns.Add("HasAccessories", GetType(Boolean))
        dt.Columns.Add("HasSetupCodes", GetType(Boolean))
        dt.Columns.Add("PCodePrice", GetType(Double))
        dt.Columns.Add("PCodeCount", GetType(Integer))
        dt.Columns.Add("PartNumberType")
        dt.Columns.Add("NumTags", GetType(Integer))
        dt.Columns.Add("Typecode", GetType(Boolean))
        dt.Columns.Add("Marketdesctiption", GetType(Boolean))
        dt.Columns.Add("Materialnumber", GetType(Boolean))
        dt.Columns.Add("RequiredAccessory", GetType(Boolean))
        dt.Columns.Add("DisableEditQty", GetType(Boolean))

        ' Only the Retrofit and Sensors tables get these extra text columns, which AddRetrofitPart
        ' and AddSensorRow write directly.
        If intScheduleTableName = ScheduleTableName.Retrofit Then dt.Columns.Add("RetrofitAccessoryList", GetType(String))
        If intScheduleTableName = ScheduleTableName.Sensors Then dt.Columns.Add("SensorDatasheet", GetType(String))
    End Sub

    ''' <summary>
    ''' Removes only rows. Columns and the dirty-flag handlers stay in place. The damper actuator,
    ''' piping and combined tables are not touched here and keep their rows.
    ''' </summary>
    Public Sub ClearScheduleTables()
        WaterSchedule.Rows.Clear()
        SteamSchedule.Rows.Clear()
        PressureIndependentSchedule.Rows.Clear()
        SensorsSchedule.Rows.Clear()
        RetrofitSchedule.Rows.Clear()
        QuickQuoteSchedule.Rows.Clear()
    End Sub

    ''' <summary>
    ''' These two auto-properties are filled by CreateDataTables through the same ByRef copy-back as
    ''' the tables with explicit fields.
    ''' </summary>
    Public Property SensorsSchedule As DataTable

    Public Property QuickQuoteSchedule As DataTable

    ''' <summary>
    ''' Maps a schedule kind to its table. Any value not listed, including Unknown, falls through to
    ''' the Water table, so callers that pass Unknown end up working on Water.
    ''' </summary>
    Public Function GetDataTable(ByVal intApplication As ScheduleTableName) As DataTable
        Select Case intApplication
            Case ScheduleTableName.Water : Return WaterSchedule
            Case ScheduleTableName.Steam : Return SteamSchedule
            Case ScheduleTableName.PressureIndependent : Return PressureIndependentSchedule
            Case ScheduleTableName.DamperActuator : Return DamperActuatorSchedule
            Case ScheduleTableName.Retrofit : Return RetrofitSchedule
            Case ScheduleTableName.Piping : Return PipingSchedule
            Case ScheduleTableName.Combined : Return CombinedSchedule
            Case ScheduleTableName.Sensors : Return SensorsSchedule
            Case ScheduleTableName.QuickQuote : Return QuickQuoteSchedule
        End Select
        Return WaterSchedule
    End Function

    ''' <summary>
    ''' The custom lists are built from the master list first, giving the defaults, and the ini
    ''' overlay is applied afterwards. Only the water, steam, pressure-independent, sensor and
    ''' retrofit lists read saved choices. The damper actuator, piping and combined lists always
    ''' start from the defaults. SaveCustomColumns writes back the same five lists.
    ''' </summary>
    Private Sub LoadColumnHeaders()
        ColumnHeaders = ScheduleColumnHeaderList.LoadFromDatabase
        CustomWaterColumns = InitializeCustomColumns(ScheduleTableName.Water)
        CustomSteamColumns = InitializeCustomColumns(ScheduleTableName.Steam)
        CustomPressureIndependentColumns = InitializeCustomColumns(ScheduleTableName.PressureIndependent)
        CustomSensorColumns = InitializeCustomColumns(ScheduleTableName.Sensors)
        CustomRetrofitColumns = InitializeCustomColumns(ScheduleTableName.Retrofit)
        CustomDamperActuatorColumns = InitializeCustomColumns(ScheduleTableName.DamperActuator)
        CustomPipingColumns = InitializeCustomColumns(ScheduleTableName.Piping)
        CustomCombinedColumns = InitializeCustomCombinedColumns()
        LoadCustomColumnsFromIni(CustomWaterColumns, "CustomWaterColumns")
        LoadCustomColumnsFromIni(CustomSteamColumns, "CustomSteamColumns")
        LoadCustomColumnsFromIni(CustomPressureIndependentColumns, "CustomPressureIndependentColumns")
        LoadCustomColumnsFromIni(CustomSensorColumns, "CustomSensorColumns")
        LoadCustomColumnsFromIni(CustomRetrofitColumns, "CustomRetrofitColumns")
    End Sub
    ''' <summary>
    ''' Clones each visible header of the schedule, so checking and reordering never alter the
    ''' master list. Checked starts from whether the header is shown in the Technical set. For
    ''' example, a Water header shown in Technical starts checked, while one shown only in other
    ''' sets starts unchecked.
    ''' </summary>
    Private Function InitializeCustomColumns(ByVal intScheduleTableName As ScheduleTableName) As ScheduleColumnHeaderList
        Dim custColumns As New ScheduleColumnHeaderList
        For Each cHeader As ScheduleColumnHeader In ColumnHeaders
            If cHeader.HasScheduleTable(intScheduleTableName) AndAlso Not cHeader.Hidden Then
                Dim custHeader As ScheduleColumnHeader = cHeader.Clone
                custHeader.Checked = cHeader.DisplayHeader(intScheduleTableName, ScheduleColumnSets.Technical)
                custColumns.Add(custHeader)
            End If
        Next
        Return custColumns
    End Function

    ''' <summary>
    ''' A header is taken at most once. The first of Water, Steam and PressureIndependent it belongs
    ''' to decides which schedule's Technical flag sets Checked. For example, a header in Steam and
    ''' PressureIndependent but not in Water gets Checked from the Steam setting.
    ''' </summary>
    Private Function InitializeCustomCombinedColumns() As ScheduleColumnHeaderList
        Dim custColumns As New ScheduleColumnHeaderList
        For Each cHeader As ScheduleColumnHeader In ColumnHeaders
            If cHeader.HasScheduleTable(ScheduleTableName.Water) AndAlso Not cHeader.Hidden Then
                Dim custHeader As ScheduleColumnHeader = cHeader.Clone
                custHeader.Checked = cHeader.DisplayHeader(ScheduleTableName.Water, ScheduleColumnSets.Technical)
                custColumns.Add(custHeader)

            ElseIf cHeader.HasScheduleTable(ScheduleTableName.Steam) AndAlso Not cHeader.Hidden Then
                Dim custHeader As ScheduleColumnHeader = cHeader.Clone
                custHeader.Checked = cHeader.DisplayHeader(ScheduleTableName.Steam, ScheduleColumnSets.Technical)
                custColumns.Add(custHeader)

            ElseIf cHeader.HasScheduleTable(ScheduleTableName.PressureIndependent) AndAlso Not cHeader.Hidden Then
                Dim custHeader As ScheduleColumnHeader = cHeader.Clone
                custHeader.Checked = cHeader.DisplayHeader(ScheduleTableName.PressureIndependent, ScheduleColumnSets.Technical)
                custColumns.Add(custHeader)

            End If
        Next
        Return custColumns
    End Function

    ''' <summary>
    ''' Three ini entries in the Schedule section feed one list: the list name itself holds the
    ''' checked ids, name plus "Order" holds the order, and name plus "CustomProps" holds custom
    ''' captions. Ids the list does not contain are skipped in all three.
    ''' </summary>
    Private Sub LoadCustomColumnsFromIni(ByVal listCustomColumns As ScheduleColumnHeaderList, ByVal strListName As String)
        ' Load the custom columns, i.e. the checked columns for a specific application
        Dim strListCustomColumns As String = DalvirixGlobals.Current.IniFile.ReadDetailedEntry("Schedule", strListName, "")

        ' Checks are only replaced when the entry exists. A missing entry keeps the Technical
        ' defaults. An existing but empty entry leaves every column unchecked, because UncheckAll
        ' runs and no id follows.
        If DalvirixGlobals.Current.IniFile.EntryExists("Schedule", strListName) Then
            listCustomColumns.UncheckAll()
            Dim arrayCustomColumns() As String = strListCustomColumns.Split(CChar(","))
            For Each strColumnId As String In arrayCustomColumns
                If strColumnId = String.Empty Then Continue For
                Dim cColHeader As ScheduleColumnHeader = listCustomColumns.FindByColumnId(strColumnId)
                If cColHeader Is Nothing Then Continue For
                cColHeader.Checked = True
            Next
        End If


        ' Load the column order and rearrange the list items of the customColums
        Dim strListCustomColumnsOrder As String = DalvirixGlobals.Current.IniFile.ReadDetailedEntry("Schedule", strListName & "Order", "")

        ' Each id found is moved to the next slot from the top, and columns not named keep their
        ' previous relative order after them. For example, list A,B,C,D with order "C,A" first
        ' becomes C,A,B,D after moving C, and stays C,A,B,D after A is moved to slot 1.
        If strListCustomColumnsOrder <> String.Empty Then
            Dim arrayCustomColumnsOrder() As String = strListCustomColumnsOrder.Split(CChar(","))
            Dim intPosition As Integer = 0
            For Each strColumnId As String In arrayCustomColumnsOrder
                If strColumnId = String.Empty Then Continue For
                Dim cColHeader As ScheduleColumnHeader = listCustomColumns.FindByColumnId(strColumnId)

                If cColHeader Is Nothing Then Continue For
                listCustomColumns.Remove(cColHeader)
                listCustomColumns.Insert(intPosition, cColHeader)
                intPosition += 1
            Next
        End If

        ' Entries are separated by "|" and their fields by ";", as id;CustomName;UseCustomName.
        ' This matches what SaveCustomColumnsToIni writes, where the Boolean is concatenated as
        ' "True" or "False" for SwBoolean.Parse to read.
        Dim strListCustomColumnsCustomProps As String = DalvirixGlobals.Current.IniFile.ReadDetailedEntry("Schedule", strListName & "CustomProps", "")
        If strListCustomColumnsCustomProps <> String.Empty Then
            Dim arrayStrings() As String = strListCustomColumnsCustomProps.Split(CChar("|"))
            For Each arrString As String In arrayStrings
                If arrString = String.Empty Then Continue For
                Dim arrProps() As String = arrString.Split(CChar(";"))
                Dim cColHeader As ScheduleColumnHeader = listCustomColumns.FindByColumnId(arrProps(0))

                If cColHeader Is Nothing Then Continue For
                cColHeader.CustomName = arrProps(1)
                cColHeader.UseCustomName = SwBoolean.Parse(arrProps(2))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Persists the same five custom lists that LoadColumnHeaders reads back, under the same entry
    ''' names.
    ''' </summary>
    Public Sub SaveCustomColumns()
        SaveCustomColumnsToIni(CustomWaterColumns, "CustomWaterColumns")
        SaveCustomColumnsToIni(CustomSteamColumns, "CustomSteamColumns")
        SaveCustomColumnsToIni(CustomPressureIndependentColumns, "CustomPressureIndependentColumns")
        SaveCustomColumnsToIni(CustomSensorColumns, "CustomSensorColumns")
        SaveCustomColumnsToIni(CustomRetrofitColumns, "CustomRetrofitColumns")
    End Sub

    ''' <summary>
    ''' Builds the three entries in list order. The order string names every column, while the
    ''' checked string names only checked ones. For example, A checked with no custom name and B
    ''' unchecked with custom name "Flow" in use give "A", "A,B" and "A;;False|B;Flow;True". An
    ''' empty checked string is still written, which on the next load unchecks everything.
    ''' </summary>
    Private Sub SaveCustomColumnsToIni(ByVal listCustomColumns As ScheduleColumnHeaderList, ByVal strListName As String)
        Dim strListCustomColumns As String = String.Empty
        Dim strListCustomColumnsOrder As String = String.Empty
        Dim strListCustomColumnsCustomProps As String = String.Empty

        For Each colHeader As ScheduleColumnHeader In listCustomColumns
            If strListCustomColumnsOrder <> String.Empty Then strListCustomColumnsOrder &= ","
            strListCustomColumnsOrder &= colHeader.ColumnId

            If colHeader.Checked Then
                If strListCustomColumns <> String.Empty Then strListCustomColumns &= ","
                strListCustomColumns &= colHeader.ColumnId
            End If
            If strListCustomColumnsCustomProps <> String.Empty Then strListCustomColumnsCustomProps &= "|"
            strListCustomColumnsCustomProps &= colHeader.ColumnId & ";" & colHeader.CustomName & ";" & colHeader.UseCustomName
        Next

        DalvirixGlobals.Current.IniFile.WriteDetailedEntry("Schedule", strListName, strListCustomColumns)
        DalvirixGlobals.Current.IniFile.WriteDetailedEntry("Schedule", strListName & "Order", strListCustomColumnsOrder)
        DalvirixGlobals.Current.IniFile.WriteDetailedEntry("Schedule", strListName & "CustomProps", strListCustomColumnsCustomProps)

    End Sub

    ''' <summary>
    ''' The Custom set returns the checked clones from the matching custom list, in their saved
    ''' order. Every other set filters the master list in master order and returns the master header
    ''' objects themselves, so changes to them affect the shared headers. For Combined, a header is
    ''' included once if it is shown in the set for Water, Steam or PressureIndependent.
    ''' </summary>
    Public Function GetColumns(ByVal intScheduleTableName As ScheduleTableName, ByVal intSet As ScheduleColumnSets) _
        As ScheduleColumnHeaderList

        If intSet = ScheduleColumnSets.Custom Then
            Dim listHeaders As ScheduleColumnHeaderList = Nothing
            Select Case intScheduleTableName
                Case ScheduleTableName.Water : listHeaders = CustomWaterColumns
                Case ScheduleTableName.Steam : listHeaders = CustomSteamColumns
                Case ScheduleTableName.PressureIndependent : listHeaders = CustomPressureIndependentColumns
                Case ScheduleTableName.DamperActuator : listHeaders = CustomDamperActuatorColumns
                Case ScheduleTableName.Retrofit : listHeaders = CustomRetrofitColumns
                Case ScheduleTableName.Piping : listHeaders = CustomPipingColumns
                Case ScheduleTableName.Combined : listHeaders = CustomCombinedColumns
                Case ScheduleTableName.Sensors : listHeaders = CustomSensorColumns
            End Select

            Return listHeaders.GetCheckedColumns
        End If

        Dim listColumns As New ScheduleColumnHeaderList
        If intScheduleTableName = ScheduleTableName.Combined Then

            For Each cHeader As ScheduleColumnHeader In ColumnHeaders
                If cHeader.DisplayHeader(ScheduleTableName.Water, intSet) AndAlso Not cHeader.Hidden Then
                    listColumns.Add(cHeader)

                ElseIf cHeader.DisplayHeader(ScheduleTableName.Steam, intSet) AndAlso Not cHeader.Hidden Then
                    listColumns.Add(cHeader)

                ElseIf cHeader.DisplayHeader(ScheduleTableName.PressureIndependent, intSet) AndAlso Not cHeader.Hidden Then
                    listColumns.Add(cHeader)

                End If
            Next
        Else
            For Each cHeader As ScheduleColumnHeader In ColumnHeaders
                If cHeader.DisplayHeader(intScheduleTableName, intSet) AndAlso Not cHeader.Hidden Then listColumns.Add(cHeader)
            Next
        End If
        Return listColumns
    End Function

    ''' <summary>
    ''' Replacing this list after construction does not rebuild the tables or the custom lists,
    ''' which were derived from the earlier list.
    ''' </summary>
    Public Property ColumnHeaders As ScheduleColumnHeaderList
        Get
            Return mvarColumnHeaders
        End Get
        Set(ByVal value As ScheduleColumnHeaderList)
            mvarColumnHeaders = value
        End Set
    End Property

    Public Property DamperActuatorSchedule As DataTable
        Get
            Return mvarDamperActuatorSchedule
        End Get
        Set(ByVal value As DataTable)
            mvarDamperActuatorSchedule = value
        End Set
    End Property

    ''' <summary>
    ''' This shows the pattern every Add method follows. NewRow gives a detached row with the
    ''' table's columns, ScheduleRow fills it, and only then is it appended. Appending raises
    ''' RowChanged, which marks the project as changed.
    ''' </summary>
    Public Function AddDamperActuatorPart(ByVal damperActuatorRow As DataRow, ByVal parameters As DamperActuatorParameters,
                                          ByVal boolAddZgBracket As Boolean) As ScheduleRow
        Dim schedule As DataTable = GetDataTable(ScheduleTableName.DamperActuator)
        Dim drScheduleRow As DataRow = schedule.NewRow()
        Dim sRow As New ScheduleRow(drScheduleRow)
        sRow.InitializeDamperActuator(damperActuatorRow, parameters, boolAddZgBracket, False)
        schedule.Rows.Add(drScheduleRow)
        Return sRow
    End Function

    ''' <summary>
    ''' When the package is linked to another row by AssemblyId, that row's quantity and tag are
    ''' copied into the parameters before initialisation. FindRow returns Nothing for zero or
    ''' several matches, and in that case the parameters keep their own values.
    ''' </summary>
    Public Function AddPipingPackage(ByVal parameters As PipingPackageParameters, ByVal componentsData As Hashtable) As ScheduleRow
        Dim schedule As DataTable = Nothing
        Dim scheduleTableName As ScheduleTableName = ScheduleTableName.Piping
        schedule = GetDataTable(scheduleTableName)

        Dim drScheduleRow As DataRow = schedule.NewRow()
        Dim sRow As New ScheduleRow(drScheduleRow)
        If parameters.LinkedAssemblyId <> String.Empty Then
            ' Get the schedule row to which the package is linked
            Dim sRowLinked As ScheduleRow = FindRow(parameters.LinkedTableName, parameters.LinkedAssemblyId)
            If sRowLinked IsNot Nothing Then
                parameters.LinkedQty = sRowLinked.Qty
                parameters.LinkedTagging = sRowLinked.Tag
            End If
        End If
        sRow.InitializePipingPackage(parameters, componentsData)
        schedule.Rows.Add(drScheduleRow)
        Return sRow
    End Function

    ''' <summary>
    ''' Pos is intRow when it is non-zero, and otherwise one more than the table's row count, which
    ''' includes accessory lines. For example, 3 rows give Pos 4. If any copy step throws, the
    ''' remaining fields stay unset and the row is still initialised and added.
    ''' </summary>
    Public Function AddRetrofitPart(ByVal drRetrofit As DataRow, ByVal drCompetitorRow As DataRow,
                                    ByRef strError As String, Optional ByVal intRow As Integer = 0) _
         As ScheduleRow

        Dim schRetrofit As DataTable = GetDataTable(ScheduleTableName.Retrofit)
        Dim drScheduleRow As DataRow = schRetrofit.NewRow()

        Try
            If intRow <> 0 Then
                drScheduleRow("Pos") = intRow
            Else
                drScheduleRow("Pos") = schRetrofit.Rows.Count + 1
            End If

            drScheduleRow("RowMfgPartNumber") = SwDataRow.GetStringValue(drRetrofit, "MfgPartNumber", "", "")
            drScheduleRow("RetrofitType") = SwDataRow.GetIntegerValue(drRetrofit, "RetrofitType", 0, 0)
            drScheduleRow("RetrofitControlType") = SwDataRow.GetStringValue(drRetrofit, "RetrofitControlTypeText", "", "")
            drScheduleRow("RetrofitControlType2") = SwDataRow.GetStringValue(drRetrofit, "RetrofitControlType2Text", "", "")
            drScheduleRow("RetrofitSafetyFunction") = SwDataRow.GetStringValue(drRetrofit, "RetrofitSafetyFunctionText", "", "")
            drScheduleRow("RetrofitIntegratedSwitch") = SwDataRow.GetStringValue(drRetrofit, "RetrofitIntegratedSwitchText", "", "")
            drScheduleRow("RetrofitNominalVoltage") = SwDataRow.GetStringValue(drRetrofit, "RetrofitNominalVoltageText", "", "")
            drScheduleRow("RetrofitRunningTime") = SwDataRow.GetStringValue(drRetrofit, "RetrofitRunningTimeText", "", "")
            drScheduleRow("RetrofitTorqueForce") = SwDataRow.GetStringValue(drRetrofit, "RetrofitTorqueForceText", "", "")
            Dim strAccessoryList As String = SwDataRow.GetStringValue(drRetrofit, "RetrofitAccessoryList", "", "")
            ' A ready-made accessory list wins. Otherwise the form-fit adapter and reducer are
            ' joined with ";". For example, adapter X and reducer Y give "X;Y", only Y gives "Y",
            ' and neither gives an empty string.
            If strAccessoryList <> String.Empty Then
                drScheduleRow("RetrofitAccessoryList") = strAccessoryList
            Else
                Dim strFormFitAdapters As String = SwDataRow.GetStringValue(drRetrofit, "RetrofitFormFitAdapter", "", "")
                Dim strReducer As String = SwDataRow.GetStringValue(drRetrofit, "RetrofitReducer", "", "")
                If strFormFitAdapters <> String.Empty Then strAccessoryList = strFormFitAdapters
                If strReducer <> String.Empty Then
                    If strAccessoryList = String.Empty Then
                        strAccessoryList = strReducer
                    Else
                        strAccessoryList &= ";" & strReducer
                    End If
                End If
                drScheduleRow("RetrofitAccessoryList") = strAccessoryList
            End If
        Catch ex As Exception
            Dim str As String = ex.Message
        End Try

        Dim sRow As New ScheduleRow(drScheduleRow)
        sRow.InitializeRetrofitRow(drRetrofit, drCompetitorRow)
        schRetrofit.Rows.Add(drScheduleRow)
        Return sRow


    End Function

    ''' <summary>
    ''' A replacement actuator for an existing valve or damper actuator (intRetrofitStyle), or
    ''' for a valve with boolLinkageOnly just the linkage, as a line of the Retrofit schedule.
    ''' </summary>
    Public Function AddRetrofitActuatorPart(ByVal retrofitRow As DataRow, ByVal intRetrofitStyle As RetrofitStyle,
                                            ByVal parameters As RetrofitParameters, ByVal boolLinkageOnly As Boolean) As ScheduleRow
        Dim schedule As DataTable = GetDataTable(ScheduleTableName.Retrofit)
        Dim drScheduleRow As DataRow = schedule.NewRow()
        Dim sRow As New ScheduleRow(drScheduleRow)
        ' The target table is fixed to Retrofit here, whichever kind of actuator is being
        ' replaced.
        sRow.InitializeRetrofit(retrofitRow, ScheduleTableName.Retrofit, intRetrofitStyle, parameters, boolLinkageOnly)
        schedule.Rows.Add(drScheduleRow)
        Return sRow
    End Function

    ''' <summary>
    ''' One catalogue part of the quick quote list as a line of the Quick Quote schedule. A
    ''' position other than 0 replaces the next free one.
    ''' </summary>
    Public Function AddQuickQuotePart(ByVal drPart As DataRow, ByRef strError As String, Optional ByVal intRow As Integer = 0) As ScheduleRow
        ' If initialisation throws, the message goes to strError and Nothing is returned. The
        ' detached row is never appended, so the table is unchanged. Pos is set after
        ' InitializeQuickQuote, so a non-zero intRow overrides whatever the initialiser chose.
        Dim schedule As DataTable = GetDataTable(ScheduleTableName.QuickQuote)
        Dim drScheduleRow As DataRow = schedule.NewRow()
        Dim sRow As New ScheduleRow(drScheduleRow)
        Try
            sRow.InitializeQuickQuote(drPart, False)
            If intRow <> 0 Then sRow.Pos = intRow.ToString
        Catch ex As Exception
            strError = ex.Message
            Return Nothing
        End Try
        schedule.Rows.Add(drScheduleRow)
        Return sRow
    End Function

    Public Function AddValveAssemblyPart(ByVal valveRow As DataRow, ByVal actuatorRow As DataRow,
                                          ByVal appParams As ValveApplicationParameters, ByVal intScheduleTableName As ScheduleTableName) As ScheduleRow
        Dim schedule As DataTable = Nothing

        ' A table name of Unknown reaches GetDataTable, which resolves it to the Water table.
        If intScheduleTableName = ScheduleTableName.Unknown Then

        End If
        schedule = GetDataTable(intScheduleTableName)

        Dim drScheduleRow As DataRow = schedule.NewRow()
        Dim sRow As New ScheduleRow(drScheduleRow)
        sRow.InitializeValveAssembly(valveRow, actuatorRow, appParams, intScheduleTableName)
        schedule.Rows.Add(drScheduleRow)
        Return sRow
    End Function

    Public Function AddLaValveAssemblyPart(ByVal valveRow As DataRow, ByVal appParams As ValveApplicationParameters,
                                           ByVal waterAssemblyPartSelector As Object, ByVal intScheduleTableName As ScheduleTableName) As ScheduleRow
        Dim schedule As DataTable = Nothing

        ' waterAssemblyPartSelector is typed Object, so ScheduleTableName is read by late binding.
        ' It is consulted only when the caller passes Unknown.
        If intScheduleTableName = ScheduleTableName.Unknown Then intScheduleTableName = waterAssemblyPartSelector.ScheduleTableName
        schedule = GetDataTable(intScheduleTableName)

        Dim drScheduleRow As DataRow = schedule.NewRow()
        Dim sRow As New ScheduleRow(drScheduleRow)
        sRow.InitializeLaValveAssembly(valveRow, appParams, intScheduleTableName)
        schedule.Rows.Add(drScheduleRow)
        Return sRow
    End Function

    Public Function AddLaActuatorAssemblyPart(ByVal actuatorRow As DataRow, ByVal waterAssemblyPartSelector As Object,
                                              Optional ByVal intScheduleTableName As ScheduleTableName = ScheduleTableName.Unknown) As ScheduleRow
        Dim schedule As DataTable = Nothing

        ' With the optional argument omitted, the table comes from the selector through late
        ' binding, as in AddLaValveAssemblyPart.
        If intScheduleTableName = ScheduleTableName.Unknown Then intScheduleTableName = waterAssemblyPartSelector.ScheduleTableName

        schedule = GetDataTable(intScheduleTableName)
        Dim drScheduleRow As DataRow = schedule.NewRow()
        Dim sRow As New ScheduleRow(drScheduleRow)
        sRow.InitializeLaActuatorAssembly(actuatorRow, intScheduleTableName)
        schedule.Rows.Add(drScheduleRow)
        Return sRow
    End Function

    ''' <summary>
    ''' Uses the same Pos rule as AddRetrofitPart: intRow if non-zero, otherwise the row count plus
    ''' one. Any exception while copying leaves later fields unset, but the row is still initialised
    ''' and appended.
    ''' </summary>
    Public Function AddSensorRow(ByVal drSensor As DataRow, ByRef strError As String, Optional ByVal intRow As Integer = 0) As ScheduleRow
        Dim schSensors As DataTable = GetDataTable(ScheduleTableName.Sensors)
        Dim drScheduleRow As DataRow = schSensors.NewRow()

        Try
            If intRow <> 0 Then
                drScheduleRow("Pos") = intRow
            Else
                drScheduleRow("Pos") = schSensors.Rows.Count + 1
            End If


            drScheduleRow("RowMfgPartNumber") = SwDataRow.GetStringValue(drSensor, "MfgPartNumber", "", "")
            drScheduleRow("SensorApplicationText") = SwDataRow.GetStringValue(drSensor, "SensorApplicationFlagsText", "", "")
            drScheduleRow("SensorOutputSignalFlagsText") = SwDataRow.GetStringValue(drSensor, "SensorOutputSignalFlagsText", "", "")
            drScheduleRow("SensorDisplayTypeText") = SwDataRow.GetStringValue(drSensor, "SensorDisplayTypeText", "", "")
            drScheduleRow("SensorProbeLengthMetricText") = SwDataRow.GetStringValue(drSensor, "SensorProbeLengthMetricText", "", "")
            drScheduleRow("SensorMeasuredValueFlagsText") = SwDataRow.GetStringValue(drSensor, "SensorMeasuredValueFlagsText", "", "")
            drScheduleRow("SensorRelativeHumidityRangeFlagsText") = SwDataRow.GetStringValue(drSensor, "SensorRelativeHumidityRangeFlagsText", "", "")
            drScheduleRow("SensorCO2RangeText") = SwDataRow.GetStringValue(drSensor, "SensorCO2RangeText", "", "")
            drScheduleRow("SensorFlowRangeText") = SwDataRow.GetStringValue(drSensor, "SensorFlowRangeText", "", "")
            drScheduleRow("SensorValveSizeText") = SwDataRow.GetStringValue(drSensor, "SensorValveSizeText", "", "")
            drScheduleRow("SensorPowerSupplyDCText") = SwDataRow.GetStringValue(drSensor, "SensorPowerSupplyDCText", "", "")
            drScheduleRow("SensorNemaRatingText") = SwDataRow.GetStringValue(drSensor, "SensorNemaRatingText", "", "")
            drScheduleRow("SensorIECRatingText") = SwDataRow.GetStringValue(drSensor, "SensorIECRatingText", "", "")
            drScheduleRow("SensorDatasheet") = SwDataRow.GetStringValue(drSensor, "SensorDatasheet", "", "")
            ' The general and duct mounting texts are combined. Both present give "Wall,
            ' Duct"-style text joined by ", ", only one gives that one, and neither leaves the
            ' column unset.
            If SwDataRow.GetStringValue(drSensor, "SensorMountingTypeText", "", "") <> String.Empty Then
                If SwDataRow.GetStringValue(drSensor, "SensorMountingTypeDuctText", "", "") <> String.Empty Then
                    drScheduleRow("SensorMountingTypeText") = SwDataRow.GetStringValue(drSensor, "SensorMountingTypeText", "", "") & ", " & SwDataRow.GetStringValue(drSensor, "SensorMountingTypeDuctText", "", "")
                Else
                    drScheduleRow("SensorMountingTypeText") = SwDataRow.GetStringValue(drSensor, "SensorMountingTypeText", "", "")
                End If
            Else
                If SwDataRow.GetStringValue(drSensor, "SensorMountingTypeDuctText", "", "") <> String.Empty Then
                    drScheduleRow("SensorMountingTypeText") = SwDataRow.GetStringValue(drSensor, "SensorMountingTypeDuctText", "", "")
                End If
            End If

        Catch ex As Exception
            Dim str As String = ex.Message
        End Try

        Dim sRow As New ScheduleRow(drScheduleRow)
        sRow.InitializeSensorRow(drSensor)
        schSensors.Rows.Add(drScheduleRow)
        Return sRow
    End Function

    ''' <summary>
    ''' For an accessory, the parent is found before deleting, because the deleted row's values can
    ''' no longer be read afterwards. Only that parent's accessories are renumbered. For an
    ''' assembly, its accessories go first, then the row, and then all remaining assemblies are
    ''' renumbered.
    ''' </summary>
    Public Sub DeleteRow(ByVal sRow As ScheduleRow)
        ' Get the parentRow before (if sRow is accessory)
        If sRow.IsAccessory Then
            Dim sRowParent As ScheduleRow = ScheduleRow.GetParentRow(sRow)
            sRow.Delete()
            If sRowParent IsNot Nothing Then sRowParent.RenumberAccessories()
        Else
            Dim dt As DataTable = sRow.Row.Table
            sRow.RemoveAccessories()
            sRow.Delete()
            RenumberAssemblies(dt)
        End If

    End Sub

    ''' <summary>
    ''' The default DataView row state excludes deleted rows. Assemblies are visited in PosNumeric
    ''' order and numbered 1, 2, 3 and so on, each renumbering its own accessories. For example,
    ''' assemblies at 1, 2 and 4 after deleting 3 become 1, 2 and 3.
    ''' </summary>
    Private Sub RenumberAssemblies(ByVal dt As DataTable)
        Dim assemblyView As DataView = New DataView(dt)
        assemblyView.RowFilter = "IsAccessory = 0"
        assemblyView.Sort = "PosNumeric"
        Dim intPos As Integer = 1
        For Each drv As DataRowView In assemblyView
            Dim assembly As ScheduleRow = New ScheduleRow(drv.Row)
            assembly.Pos = intPos.ToString
            assembly.RenumberAccessories()
            intPos += 1
        Next
    End Sub

    ''' <summary>
    ''' The old position is taken from PosNumeric divided by 100, so an assembly at position 20 is
    ''' expected to hold a PosNumeric near 2000. It returns the final Pos, or an empty string when
    ''' nothing moves.
    ''' </summary>
    Public Function UpdateRowPosition(ByVal sRow As ScheduleRow, ByVal strNewPos As String) As String
        ' Moves the row to a new position within the same Schedule. This will usually
        ' cause the rows in between to be renumbered. The rows around the selected row will
        ' stay in their original position. 
        ' Example: Assuming a table with 30 rows, row 20 is moved to position 12. 
        ' Row 12 is renumbered to 13, 13 is renumbered to 14, etc, until 19 is renumbered to 20
        Dim intOldPos As Integer = CInt(sRow.PosNumeric / 100)
        Dim intNewPos As Integer
        ' A non-numeric strNewPos fails the implicit string-to-Integer conversion and throws. An
        ' empty string falls back to the row's own Pos, which normally equals the old position and
        ' returns at once.
        If strNewPos <> String.Empty Then
            intNewPos = strNewPos
        Else
            intNewPos = SwInteger.Parse(sRow.Pos, 0, "")
        End If
        If intOldPos = intNewPos Then
            Return String.Empty
        End If

        Dim assemblyView As DataView = New DataView(sRow.Row.Table)

        ' For a move down, assemblies after the row are visited in ascending order, and each with
        ' Pos up to the target shifts up by one. intMaxPos ends as the last shifted row's old Pos,
        ' or as the assembly count if none shifted, and it caps the target. For example, with 10
        ' assemblies, moving 8 to 50 shifts 9 and 10 to 8 and 9 and places the row at 10.
        If intNewPos > intOldPos Then
            ' Moving the row down
            ' Maximum position is the table count
            Dim intMaxPos = assemblyView.Table.Select("IsAccessory = 0").Length
            assemblyView.RowFilter = "IsAccessory = 0 AND PosNumeric > " & sRow.PosNumeric.ToString
            assemblyView.Sort = "PosNumeric ASC"
            For Each drv As DataRowView In assemblyView
                Dim sr = New ScheduleRow(drv.Row)
                Dim intPos As Integer = SwInteger.Parse(sr.Pos, 0, "")
                If intPos > intNewPos Then Exit For
                intMaxPos = intPos
                intPos -= 1
                sr.Pos = intPos.ToString
                sr.RenumberAccessories()
            Next
            intNewPos = System.Math.Min(intMaxPos, intNewPos)
        Else
            ' Moving the row up
            assemblyView.RowFilter = "IsAccessory = 0 AND PosNumeric < " & sRow.PosNumeric.ToString
            assemblyView.Sort = "PosNumeric DESC"
            Dim intMinPos As Integer = intNewPos
            For Each drv As DataRowView In assemblyView
                Dim sr = New ScheduleRow(drv.Row)
                Dim intPos As Integer = SwInteger.Parse(sr.Pos, 0, "")
                If intPos < intNewPos Then Exit For
                intMinPos = intPos
                intPos += 1
                sr.Pos = intPos.ToString
                sr.RenumberAccessories()
            Next
            intNewPos = System.Math.Max(intMinPos, intNewPos)
        End If
        ' The moved row is renumbered last, together with its accessories, so its accessory
        ' positions follow its new Pos.
        sRow.Pos = intNewPos.ToString
        sRow.RenumberAccessories()
        Return sRow.Pos
    End Function


    ' Returns the ScheduleRow with the specified Assembly Id (AssemblyId)
    Public Function FindRow(ByVal strTableName As String, ByVal strAssemblyId As String) As ScheduleRow
        Dim schedule As DataTable = GetDataTable(SwEnum.Parse(Of ScheduleTableName)(strTableName, Nothing, False))
        Dim drRows() As DataRow = schedule.Select("AssemblyId = '" & strAssemblyId & "'")
        If drRows.Length <> 1 Then Return Nothing
        Return New ScheduleRow(drRows(0))
    End Function



    ''' <summary>
    ''' Only water, steam and pressure-independent rows are checked. A row is flagged when it needs
    ''' a P-code but still shows the placeholder select text, or has setup codes with the setup code
    ''' still on that placeholder. Each flagged row adds one CRLF-terminated line, so an empty
    ''' result means every row passed.
    ''' </summary>
    Public Function ValidateSchedulesForSaving() As String
        Dim strFaultyData As New System.Text.StringBuilder
        Dim intSchedules As ScheduleTableName() = {ScheduleTableName.Water, ScheduleTableName.Steam,
                                              ScheduleTableName.PressureIndependent}
        Dim intSchedule As ScheduleTableName
        For Each intSchedule In intSchedules
            Dim objSchedule As DataTable = GetDataTable(intSchedule)
            For Each drRow As DataRow In objSchedule.Rows
                Dim objRow As New ScheduleRow(drRow)
                Dim bolIsFaulty As Boolean = ((objRow.PCodeCount > 0 AndAlso objRow.PCode = DalvirixTable.SelectText) OrElse
                                    (objRow.HasSetupCodes AndAlso objRow.SetupCode = DalvirixTable.SelectText))
                If bolIsFaulty Then
                    strFaultyData.Append("Schedule: " & SwString.StrUncram(intSchedule.ToString) & ", Pos: " &
                                         objRow.Pos() & vbCrLf)
                End If
            Next
        Next
        Return strFaultyData.ToString
    End Function

    ''' <summary>
    ''' Only five tables are written. The name attribute is the enum text, so
    ''' LoadScheduleTableFromXml can parse it back to the same table.
    ''' </summary>
    Public Sub SaveSchedulesToXml(ByVal xmlParent As XmlElement)
        Dim xmlSchedules As XmlElement = SwXml.CreateChildElementNode(xmlParent, "Schedules")
        SaveScheduleToXml(xmlSchedules, WaterSchedule, "Water")
        SaveScheduleToXml(xmlSchedules, SteamSchedule, "Steam")
        SaveScheduleToXml(xmlSchedules, PressureIndependentSchedule, "PressureIndependent")
        SaveScheduleToXml(xmlSchedules, RetrofitSchedule, "Retrofit")
        SaveScheduleToXml(xmlSchedules, SensorsSchedule, "Sensors")
    End Sub

    ''' <summary>
    ''' The name "Piping" switches to the PipingSchedule and PipingScheduleRows tags, which are the
    ''' ones the second query in LoadSchedulesFromXml and the row path in LoadScheduleTableFromXml
    ''' look for.
    ''' </summary>
    Private Sub SaveScheduleToXml(ByVal xmlSchedules As XmlElement, ByVal dtSchedule As DataTable, ByVal strScheduleName As String)

        Dim _tagName As String = "Schedule"
        Dim _tagScheduleRows As String = "ScheduleRows"
        If strScheduleName = "Piping" Then
            _tagName = "PipingSchedule"
            _tagScheduleRows = "PipingScheduleRows"
        End If
        Dim xmlSchedule As XmlElement = SwXml.CreateChildElementNode(xmlSchedules, _tagName)
        SwXml.SetAttributeValue(xmlSchedule, "name", strScheduleName, True)
        Dim xmlScheduleRows As XmlElement = SwXml.CreateChildElementNode(xmlSchedule, _tagScheduleRows)
        ' Every row, accessory lines included, is written in table order. Loading appends them in
        ' the same order, so saved positions and parent–accessory order come back unchanged.
        For Each dr As DataRow In dtSchedule.Rows
            SaveScheduleRowToXml(xmlScheduleRows, dr)
        Next
    End Sub

    ''' <summary>
    ''' Each DataRow becomes one ScheduleRow element, with its column values written by
    ''' SwXml.SaveDataRowToXml.
    ''' </summary>
    Private Sub SaveScheduleRowToXml(ByVal xmlScheduleRows As XmlElement, ByVal drScheduleRow As DataRow)
        Dim xmlScheduleRow As XmlElement = SwXml.CreateChildElementNode(xmlScheduleRows, "ScheduleRow")
        SwXml.SaveDataRowToXml(xmlScheduleRow, drScheduleRow)
    End Sub

    ' Loads the schedules from the xml. Condition is that all appropriate valve and actuator tables are loaded
    ' before the schedules are loaded from the xml file. Returns the function result.

    Public Function LoadSchedulesFromXml(ByVal valves As ValveTable, ByVal xmlDoc As XmlDocument,
                                         ByVal intRegion As DalvirixRegion,
                                         Optional ByVal listMissingValves As List(Of String) = Nothing,
                                         Optional ByVal listMissingActuators As List(Of String) = Nothing,
                                         Optional ByVal listRowsWithUnavailableParts As List(Of ScheduleRow) = Nothing) _
        As String

        Dim strError As String = String.Empty
        ' The document must follow the path DalvirixPsFile/Schedules.
        Dim xmlSchedules As XmlNodeList = xmlDoc.DocumentElement.SelectNodes("//DalvirixPsFile/Schedules/Schedule")
        For Each xmlSchedule As XmlElement In xmlSchedules
            strError = LoadScheduleTableFromXml(valves, xmlSchedule, intRegion,
                                       listMissingValves, listMissingActuators, listRowsWithUnavailableParts)
            ' The first schedule that returns a message stops the load, and that message is
            ' returned. Piping schedules are read only after every plain schedule has loaded
            ' without a message.
            If strError <> String.Empty Then Return strError
        Next
        xmlSchedules = xmlDoc.DocumentElement.SelectNodes("//DalvirixPsFile/Schedules/PipingSchedule")
        For Each xmlSchedule As XmlElement In xmlSchedules
            strError = LoadScheduleTableFromXml(valves, xmlSchedule, intRegion,
                                       listMissingValves, listMissingActuators, listRowsWithUnavailableParts)
            If strError <> String.Empty Then Exit For
        Next
        Return strError
    End Function

    ' Loads one Schedule Table from the Xml. Condition is that all appropriate valve and actuator tables are loaded
    ' before the schedules are loaded from the xml file. Returns the function result.
    Private Function LoadScheduleTableFromXml(ByVal valves As ValveTable, ByVal xmlSchedule As XmlElement,
                                              ByVal intRegion As DalvirixRegion, ByVal listMissingValves As List(Of String),
                                              ByVal listMissingActuators As List(Of String),
                                              ByVal listRowsWithUnavailableParts As List(Of ScheduleRow)) As String

        Dim strFunctionResult As String = String.Empty
        Dim strScheduleName As String = SwXml.GetAttributeString(xmlSchedule, "name", "")

        ' Lists the caller left out are replaced by local ones, so lookups still run but their
        ' findings are not visible to the caller.
        If listRowsWithUnavailableParts Is Nothing Then listRowsWithUnavailableParts = New List(Of ScheduleRow)
        If listMissingValves Is Nothing Then listMissingValves = New List(Of String)
        If listMissingActuators Is Nothing Then listMissingActuators = New List(Of String)


        Dim intScheduleTableName As ScheduleTableName = SwEnum.Parse(Of ScheduleTableName)(strScheduleName, Nothing, False)
        ' An unrecognised name attribute sets the message that makes LoadSchedulesFromXml stop
        ' after this table.
        If intScheduleTableName = ScheduleTableName.Unknown Then
            strFunctionResult = "Unknown schedule table."

        End If
        Dim strScheduleRowsName As String = "ScheduleRows"
        If intScheduleTableName = ScheduleTableName.Piping Then strScheduleRowsName = "PipingScheduleRows"
        Dim xmlScheduleRows As XmlNodeList = xmlSchedule.SelectNodes(strScheduleRowsName & "/ScheduleRow")
        Dim dtSchedule As DataTable = GetDataTable(intScheduleTableName)
        For Each xmlScheduleRow As XmlElement In xmlScheduleRows
            Dim drScheduleRow As DataRow = dtSchedule.NewRow
            SwXml.LoadDataRowFromXml(xmlScheduleRow, drScheduleRow)
            Dim sRow As New ScheduleRow(drScheduleRow)
            ' Accessory lines are stored as saved, without any part lookup. Only assembly rows get
            ' their valve and actuator rows relinked.
            If Not sRow.IsAccessory Then ' Do not interpret any accessory parts
                If sRow.HasAccessories Then ' Will initially be overridden with the correct values
                    drScheduleRow("AccessoryMfgPartNumber") = DalvirixTable.SelectAccessoryText
                End If
                ' The valve is matched by exact part number in the loaded valve table, and the
                ' first match is linked. An archived valve lists the row as unavailable. A missing
                ' valve records both the part number and the row, with Contains keeping the same
                ' row from being listed twice.
                If sRow.ValveMfgPartNumber <> String.Empty Then
                    Dim drValve() As DataRow = valves.ValveDataView.Table.Select(
                        "MfgPartNumber = '" & sRow.ValveMfgPartNumber & "'")
                    If drValve.Length > 0 Then
                        sRow.ValveRow = drValve(0)
                        If sRow.IsValveArchived Then
                            listRowsWithUnavailableParts.Add(sRow)
                        End If
                    Else
                        listMissingValves.Add(sRow.ValveMfgPartNumber)
                        If Not listRowsWithUnavailableParts.Contains(sRow) Then listRowsWithUnavailableParts.Add(sRow)
                    End If
                End If
                ' The actuator is looked up together with the valve part number and the current
                ' region. ActuatorRow is assigned even when nothing is found, so a missing
                ' actuator leaves it as Nothing. A missing or archived actuator adds the row to
                ' the unavailable list only once.
                If sRow.ActuatorMfgPartNumber <> String.Empty Then
                    Dim drActuator As DataRow = ActuatorTable.FindActuator(sRow.ValveMfgPartNumber, sRow.ActuatorMfgPartNumber, DalvirixGlobals.Current.Region, intScheduleTableName)
                    sRow.ActuatorRow = drActuator
                    If drActuator Is Nothing Then
                        listMissingActuators.Add(sRow.ActuatorMfgPartNumber)
                        If Not listRowsWithUnavailableParts.Contains(sRow) Then listRowsWithUnavailableParts.Add(sRow)
                    Else
                        If sRow.IsActuatorArchived Then
                            If Not listRowsWithUnavailableParts.Contains(sRow) Then listRowsWithUnavailableParts.Add(sRow)
                        End If
                    End If
                End If
            End If
            ' Every saved row is appended, even when its parts are missing, so the schedule keeps
            ' every saved line.
            dtSchedule.Rows.Add(drScheduleRow)
        Next
        Return strFunctionResult
    End Function


    ''' <summary>
    ''' Rebuilds an assembly from saved XML by selecting its valve and actuator again and running
    ''' AddValveAssemblyPart with the saved application values. A missing valve or actuator adds its
    ''' part number to listMissingParts and skips the row, returning an empty string.
    ''' </summary>
    Private Function LoadScheduleRowFromXml(ByVal waterAssemblyPartSelector As uctWaterAssemblyPartSelectionV3,
                                            ByVal xmlScheduleRow As XmlElement, ByVal listScheduleRows As XmlNodeList,
                                            ByVal intScheduleTableName As ScheduleTableName, ByVal intRegion As DalvirixRegion,
                                            ByVal listMissingParts As List(Of String)) As String
        Dim strFunctionResult As String = String.Empty
        Dim strValveMfgPartNumber As String = SwXml.GetChildNodeText(xmlScheduleRow, "ValveMfgPartNumber", "")
        Dim strActuatorMfgPartNumber As String = SwXml.GetChildNodeText(xmlScheduleRow, "ActuatorMfgPartNumber", "")
        Dim drValve As DataRow = waterAssemblyPartSelector.Valves.GetValveRow(strValveMfgPartNumber, 0)
        If drValve Is Nothing Then
            listMissingParts.Add(strValveMfgPartNumber)
            Return String.Empty
        End If
        Dim drActuator As DataRow = ActuatorTable.FindActuator(strValveMfgPartNumber, strActuatorMfgPartNumber,
                                                            intRegion, intScheduleTableName)

        If drActuator Is Nothing Then
            listMissingParts.Add(strActuatorMfgPartNumber)
            Return String.Empty
        End If
        ' Missing numeric elements read as 0. Pressure-independent rows take their flows from
        ' RequiredFlow and RequiredFlowS2 instead of Flow and FlowS2.
        Dim dblOldFlow As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "Flow", 0, False)
        Dim dblS2OldFlow As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "FlowS2", 0, False)
        If intScheduleTableName = ScheduleTableName.PressureIndependent Then
            dblOldFlow = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "RequiredFlow", 0, False)
            dblS2OldFlow = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "RequiredFlowS2", 0, False)
        End If
        Dim dblInletPressure As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "InletPressure", 0, False)
        Dim dblOutletPressure As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "OutletPressure", 0, False)
        Dim dblDeltaP As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "DifferentialPressure", 0, False)
        Dim dblS2deltaP As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "DifferentialPressureS2", 0, False)
        Dim dblCV As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "RequiredCvKvs", 0, False)
        Dim dblS2CV As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "RequiredCvKvsS2", 0, False)
        Dim dblMindPv As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "MinDpv", 0, False)
        Dim dblMindPvMax As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "MaxDpv", 0, False)
        Dim dblMindPvS2 As Double = SwXml.GetChildNodeTextAsDouble(xmlScheduleRow, "MinDpv2", 0, False)

        Dim valveParams As ValveApplicationParameters = New ValveApplicationParameters(dblOldFlow, dblS2OldFlow,
                                                                                       dblInletPressure,
                                                                                       dblOutletPressure, dblDeltaP,
                                                                                       dblS2deltaP, dblCV, dblS2CV,
                                                                                       dblMindPv, dblMindPvMax,
                                                                                       dblMindPvS2)


        Dim sRow As ScheduleRow = AddValveAssemblyPart(drValve, drActuator, valveParams, intScheduleTableName)

        Return strFunctionResult
    End Function

    ''' <summary>
    ''' Saved accessories are matched by part number against the accessories
    ''' ScheduleRow.GetAccessories offers for this row's valve, actuator and product line. Matches
    ''' are added with their saved Qty, which defaults to 1. Parts not offered are recorded as
    ''' missing. listDvAccessories and listAccessoryQty stay parallel, index by index.
    ''' </summary>
    Private Sub LoadAccessoryRowsFromXml(ByVal sRow As ScheduleRow, ByVal listAccessoryXmlRows As List(Of XmlElement),
                                         ByVal listMissingParts As List(Of String))
        ' Do not continue if there are no accessories for this row
        If listAccessoryXmlRows.Count = 0 Then Exit Sub

        ' Now get the list of possible accessories as found in the MediaRows
        Dim dtAccessories As DataTable = ScheduleRow.GetAccessories(sRow.ValveMfgPartNumber, sRow.ActuatorMfgPartNumber, _
            sRow.ActuatorProductLine, sRow, ScheduleTableName.Unknown, RetrofitType.Unknown, "", False)

        Dim tAccessories As New SwLookupTable(dtAccessories)
        tAccessories.IgnoreErrors = True

        Dim listDvAccessories As New List(Of DataRow)
        Dim listAccessoryQty As New List(Of Integer)
        For Each xmlRowAccessory As XmlElement In listAccessoryXmlRows
            Dim strMfgPartNumber As String = SwXml.GetChildNodeText(xmlRowAccessory, "RowMfgPartNumber", "")
            Dim drAccessory As DataRow = tAccessories.FindRow("MfgPartNumber", strMfgPartNumber, String.Empty)
            If drAccessory Is Nothing Then
                listMissingParts.Add(strMfgPartNumber)
            Else
                listDvAccessories.Add(drAccessory)
                listAccessoryQty.Add(SwXml.GetChildNodeTextAsInteger(xmlRowAccessory, "Qty", 1, False))
            End If
        Next
        sRow.AddAccessories(listDvAccessories, listAccessoryQty)

    End Sub

    ''' <summary>
    ''' Sums six tables. Sensors, quick quote and combined rows are not counted. Every row counts,
    ''' accessory lines included.
    ''' </summary>
    Public Function GetTotalPrices() As Double
        Dim dblPriceTotal As Double = GetApplicationTotal(ScheduleTableName.Water)
        dblPriceTotal += GetApplicationTotal(ScheduleTableName.Steam)
        dblPriceTotal += GetApplicationTotal(ScheduleTableName.PressureIndependent)
        dblPriceTotal += GetApplicationTotal(ScheduleTableName.DamperActuator)
        dblPriceTotal += GetApplicationTotal(ScheduleTableName.Retrofit)
        dblPriceTotal += GetApplicationTotal(ScheduleTableName.Piping)
        Return dblPriceTotal
    End Function

    ''' <summary>
    ''' Adds up each row's ExtendedPrice, read through SwDataRow.GetDoubleValue. A table with no
    ''' rows gives 0.
    ''' </summary>
    Public Function GetApplicationTotal(ByVal intScheduleTableName As ScheduleTableName) As Double
        Dim tSchedule As DataTable = GetDataTable(intScheduleTableName)
        Dim dblPriceTotal As Double = 0
        For Each drRow As DataRow In tSchedule.Rows
            dblPriceTotal += SwDataRow.GetDoubleValue(drRow, "ExtendedPrice", 0, 0)
        Next
        Return dblPriceTotal
    End Function


    ''' <summary>
    ''' Counts every row, accessory lines included, so one assembly with two accessories counts as
    ''' 3.
    ''' </summary>
    Public Function GetLineItemTotal(ByVal intScheduleTableName As ScheduleTableName) As Integer
        Dim tSchedule As DataTable = GetDataTable(intScheduleTableName)
        Return tSchedule.Rows.Count
    End Function

    ''' <summary>
    ''' Covers the same six tables as GetTotalPrices.
    ''' </summary>
    Public Function GetTotalLineItems() As Integer
        Dim intTotalLineItems As Integer = GetLineItemTotal(ScheduleTableName.Water)
        intTotalLineItems += GetLineItemTotal(ScheduleTableName.Steam)
        intTotalLineItems += GetLineItemTotal(ScheduleTableName.PressureIndependent)
        intTotalLineItems += GetLineItemTotal(ScheduleTableName.DamperActuator)
        intTotalLineItems += GetLineItemTotal(ScheduleTableName.Retrofit)
        intTotalLineItems += GetLineItemTotal(ScheduleTableName.Piping)
        Return intTotalLineItems
    End Function

    ''' <summary>
    ''' Recalculates prices on the water, steam and pressure-independent rows. Edits made this way
    ''' pass through the tables' RowChanged handlers.
    ''' </summary>
    Public Sub UpdateNetPrices()
        UpdateNetPricesOnTable(WaterSchedule)
        UpdateNetPricesOnTable(SteamSchedule)
        UpdateNetPricesOnTable(PressureIndependentSchedule)
    End Sub

    Private Sub UpdateNetPricesOnTable(ByVal dt As DataTable)
        For Each dr As DataRow In dt.Rows
            Dim sRow As New ScheduleRow(dr)
            sRow.UpdatePrices()
        Next
    End Sub

    ''' <summary>
    ''' Walks the registered tables in the order CreateDataTables added them: Water, Steam,
    ''' PressureIndependent, DamperActuator, Retrofit, Piping, Combined, Sensors and QuickQuote.
    ''' Accessory lines are left out, so only assemblies are returned.
    ''' </summary>
    Public Function GetAllScheduleRows() As List(Of ScheduleRow)
        Dim listRows As New List(Of ScheduleRow)
        For Each tSchedule As DataTable In ScheduleTables
            For Each dr As DataRow In tSchedule.Rows
                Dim sRow As New ScheduleRow(dr)
                If sRow.IsAccessory Then Continue For
                listRows.Add(sRow)
            Next
        Next
        Return listRows
    End Function


    Public Function GetAllScheduleRowsForMedia() As List(Of ScheduleRow)
        Dim listRows As New List(Of ScheduleRow)
        ' The array is typed Array, so the For Each casts each element to DataTable. Only these
        ' four tables are walked.
        Dim tArray As Array = {WaterSchedule, SteamSchedule, PressureIndependentSchedule, SensorsSchedule}
        For Each tSchedule As DataTable In tArray
            For Each dr As DataRow In tSchedule.Rows
                Dim sRow As New ScheduleRow(dr)
                If sRow.IsAccessory Then Continue For
                listRows.Add(sRow)
            Next
        Next
        Return listRows
    End Function

    ''' <summary>
    ''' Water is also the table that GetDataTable returns for any unmapped schedule kind.
    ''' </summary>
    Public Property WaterSchedule As DataTable
        Get
            Return mvarWaterSchedule
        End Get
        Set(ByVal value As DataTable)
            mvarWaterSchedule = value
        End Set
    End Property


    Public Property RetrofitSchedule As DataTable
        Get
            Return mvarRetrofitSchedule
        End Get
        Set(ByVal value As DataTable)
            mvarRetrofitSchedule = value
        End Set
    End Property

    ''' <summary>
    ''' Replacing this list changes what GetAllScheduleRows walks. It leaves the tables and their
    ''' dirty-flag handlers as they are.
    ''' </summary>
    Public Property ScheduleTables As List(Of DataTable)
        Get
            Return mvarScheduleTables
        End Get
        Set(ByVal value As List(Of DataTable))
            mvarScheduleTables = value
        End Set
    End Property

    Public Property SteamSchedule As DataTable
        Get
            Return mvarSteamSchedule
        End Get
        Set(ByVal value As DataTable)
            mvarSteamSchedule = value
        End Set
    End Property

    Public Property PipingSchedule As DataTable
        Get
            Return mvarPipingSchedule
        End Get
        Set(ByVal value As DataTable)
            mvarPipingSchedule = value
        End Set
    End Property

    Public Property CombinedSchedule As DataTable
        Get
            Return mvarCombinedSchedule
        End Get
        Set(ByVal value As DataTable)
            mvarCombinedSchedule = value
        End Set
    End Property

    Public Property PressureIndependentSchedule As DataTable
        Get
            Return mvarPressureIndependentSchedule
        End Get
        Set(ByVal value As DataTable)
            mvarPressureIndependentSchedule = value
        End Set
    End Property

    ''' <summary>
    ''' Filled by LoadColumnHeaders and saved by SaveCustomColumns, just like the custom lists with
    ''' explicit backing fields. GetColumns reads it for the Sensors schedule.
    ''' </summary>
    Public Property CustomSensorColumns As ScheduleColumnHeaderList

End Class
