' Builds the Quick Quote parts table in stages. First it unions actuator, valve-assembly and
' accessory rows, plus extra part rows under the Windows locale, into one DataTable. Then it adds
' typed columns and fills them by matching each row's PartNumber against full copies of the source
' tables and region-specific lookup tables. GetQuickQuoteDataTable runs that pipeline in a fixed
' order, and GetQuickQuoteDataTableForWeb adds schedule columns and actuator and valve
' descriptions on top of its result. No state is kept between calls beyond what
' DalvirixGlobals.Current supplies.
Imports Aldenor.Data
Imports Aldenor.Types
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Dalvirix.Extensions

''' <summary>
''' Stateless helpers that build the Quick Quote parts table. Every query runs on
''' DalvirixGlobals.Current.DalvirixConnection, and errors come back through strError or a returned
''' string, not through exceptions.
''' </summary>
Public Class QuickQuoteQueries


    ''' <summary>
    ''' The actuator query's result becomes the target table, so its aliases (PartNumber,
    ''' Description, the three link columns and ListPrice) define the columns AddRows writes for
    ''' every other source. Each later step checks strError before appending, so on failure the
    ''' caller gets the rows gathered so far together with the message. The PipingParts query is not
    ''' part of this union.
    ''' </summary>
    Public Shared Function qryAllPartsWithPrices(ByRef strError As String) As DataTable
        'Summary: Creates a temporary parts datatable that queries all necessary parts and says value.

        Dim dtAllParts As DataTable = qryActuatorsWithPrices(strError)
        If strError <> String.Empty Then Return dtAllParts
        Dim dtOther As DataTable = Nothing

        dtOther = qryValveAssembliesWithPrices(strError)
        If strError <> String.Empty Then Return dtAllParts
        AddRows(dtOther, dtAllParts)

        dtOther = qryAccessoriesWithPrices(strError)
        If strError <> String.Empty Then Return dtAllParts
        AddRows(dtOther, dtAllParts)

        ' Rows from QuickQuoteAdditions are merged only when the application locale is Windows;
        ' other locales get just the three region-filtered sources.
        If DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows Then
            dtOther = qryAdditionalQuickQuotePartsWithPrices(strError)
            If strError <> String.Empty Then Return dtAllParts
            AddRows(dtOther, dtAllParts)
        End If

        Return dtAllParts
    End Function

    Public Shared Function qryAccessoriesWithPrices(ByRef strError As String) As DataTable
        'Summary: Runs a query to get all parts from the accessory table
        Dim dt As DataTable = Nothing

        ' ListPrice is aliased from the column for the current price units: ListPriceCAD when
        ' PriceUnits is Canada, ListPriceUS otherwise. The LEFT OUTER JOIN keeps accessories that
        ' have no PriceList row, with a null ListPrice, and only Region 1 rows are returned. Only
        ' a datasheet link is selected here, with no image or installation link.
        Dim strSql As String = "SELECT Accessories.MfgPartNumber as PartNumber, Accessories.Description, " &
                               "Datasheet" +
                               " AS AssemblyDatasheetLink, " &
                               "PriceList.ListPrice" + SwString.IIf(DalvirixGlobals.Current.PriceUnits = DalvirixCountry.Canada, "CAD", "US") + " AS ListPrice " &
                               "FROM Accessories LEFT OUTER JOIN PriceList ON Accessories.MfgPartNumber = PriceList.MfgPartNumber " &
                               "WHERE (Accessories.Region = 1)"

        dt = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, strError)
        If strError <> String.Empty Then Return dt

        Return dt
    End Function

    Public Shared Function qryActuatorsWithPrices(ByRef strError As String) As DataTable
        'Summary: Runs a query to get all parts from the actuator table
        Dim dt As DataTable = Nothing

        ' Uses the same price-column choice and left join as the accessory query, and also filters
        ' out actuators whose MfgPartNumber is empty. Because this result is the base table in
        ' qryAllPartsWithPrices, renaming an alias here changes the columns AddRows must write for
        ' every source.
        Dim strSql As String = "SELECT Actuators.MfgPartNumber AS PartNumber, Actuators.ActuatorDescription AS Description, " &
                               "ActuatorDatasheetLink" + " AS AssemblyDatasheetLink," &
                               "Actuators.ActuatorImageLink As AssemblyImageLink," &
                               " Actuators.ActuatorInstallationLink" + " AS AssemblyInstallationLink," &
                               "PriceList.ListPrice" + SwString.IIf(DalvirixGlobals.Current.PriceUnits = DalvirixCountry.Canada, "CAD", "US") + " AS ListPrice " &
                               "FROM Actuators LEFT OUTER JOIN PriceList ON Actuators.MfgPartNumber = PriceList.MfgPartNumber " &
                               "WHERE (Actuators.MfgPartNumber <> '') AND (Actuators.Region = 1)"

        dt = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, strError)

        Return dt
    End Function

    Public Shared Function qryValveAssembliesWithPrices(ByRef strError As String) As DataTable
        'Summary: Runs a query to get all parts from the ValveAssemblies table
        Dim dt As DataTable = Nothing

        ' Assemblies are keyed by AssemblyMfgPartNumber, which is joined to
        ' PriceList.MfgPartNumber and aliased to PartNumber so these rows line up with the
        ' actuator base table.
        Dim strSql As String = "SELECT AssemblyMfgPartNumber as PartNumber, MarketDescription as Description, " &
                               "AssemblyDatasheetLink,AssemblyImageLink, AssemblyInstallationLink,PriceList.ListPrice" + SwString.IIf(DalvirixGlobals.Current.PriceUnits = DalvirixCountry.Canada, "CAD", "US") + " AS ListPrice FROM ValveAssemblies LEFT OUTER JOIN PriceList on ValveAssemblies.AssemblyMfgPartNumber = PriceList.MfgPartNumber WHERE (ValveAssemblies.Region = 1)"

        dt = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, strError)

        Return dt
    End Function

    Public Shared Function qryAdditionalQuickQuotePartsWithPrices(ByRef strError As String) As DataTable

        Dim dt As DataTable = Nothing
        ' Unlike the other queries, this one reads ListPrice straight from QuickQuoteAdditions,
        ' with no price-unit suffix, no PriceList join and no region filter.
        Dim strSql As String = "SELECT MfgPartNumber as PartNumber, Description as Description,ListPrice FROM QuickQuoteAdditions"
        dt = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, strError)

        Return dt
    End Function

    Public Shared Function qryPipingPartsWithPrices(ByRef strError As String) As DataTable
        'Summary: Runs a query to get all parts from the piping part table

        Dim dt As DataTable = Nothing

        ' Follows the accessory query's pattern but joins on PipingParts.PartNumber rather than on
        ' a MfgPartNumber column.
        Dim strSql As String = "SELECT PipingParts.PartNumber, PipingParts.Description, " &
                               "PriceList.ListPrice" + SwString.IIf(DalvirixGlobals.Current.PriceUnits = DalvirixCountry.Canada, "CAD", "US") + " AS ListPrice " &
                               "FROM PipingParts LEFT OUTER JOIN PriceList ON PipingParts.PartNumber = PriceList.MfgPartNumber " &
                               "WHERE (PipingParts.Region = 1)"

        dt = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, strError)

        Return dt
    End Function

    ''' <summary>
    ''' Loads five whole tables, wraps each in an SwLookupTable and stores it under its table name,
    ''' the key GetQuickQuoteDataTableForWeb later passes to TryGetValue. If a query fails, the
    ''' dictionary comes back holding only the tables loaded before it, so callers must check
    ''' strError rather than rely on the keys present.
    ''' </summary>
    Public Shared Function LoadQuickQuoteLookupTables(ByRef strError As String) As Dictionary(Of String, SwLookupTable)

        Dim d As Dictionary(Of String, SwLookupTable) = New Dictionary(Of String, SwLookupTable)
        Dim dt As DataTable
        Dim lookupTable As SwLookupTable

        Dim sql = "SELECT * FROM Accessories"
        dt = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(sql, strError)
        If strError <> String.Empty Then Return d
        lookupTable = New SwLookupTable(dt)
        d.Add("Accessories", lookupTable)

        sql = "SELECT * FROM Actuators"
        dt = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(sql, strError)
        If strError <> String.Empty Then Return d
        lookupTable = New SwLookupTable(dt)
        d.Add("Actuators", lookupTable)

        sql = "SELECT * FROM PipingParts"
        dt = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(sql, strError)
        If strError <> String.Empty Then Return d
        lookupTable = New SwLookupTable(dt)
        d.Add("PipingParts", lookupTable)

        sql = "SELECT * FROM ValveAssemblies"
        dt = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(sql, strError)
        If strError <> String.Empty Then Return d
        lookupTable = New SwLookupTable(dt)
        d.Add("ValveAssemblies", lookupTable)


        sql = "SELECT * FROM ValveBodies"
        dt = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(sql, strError)
        If strError <> String.Empty Then Return d
        lookupTable = New SwLookupTable(dt)
        d.Add("ValveBodies", lookupTable)

        Return d

    End Function

    ''' <summary>
    ''' Extends the standard Quick Quote table for the web. Each row's PartNumber is copied into
    ''' MarketDescription, and rows tagged Actuators or ValveAssemblies by GetQuickQuoteDataTable
    ''' get actuator and valve fields from the lookup dictionary. Any error returns Nothing rather
    ''' than a partly filled table.
    ''' </summary>
    Public Shared Function GetQuickQuoteDataTableForWeb(ByRef strError As String) As DataTable

        ' create schedule header list
        Dim headerList As ScheduleColumnHeaderList = ScheduleColumnHeaderList.LoadFromDatabase()

        'get standard parts datatble for Quick Quote
        Dim dt = GetQuickQuoteDataTable(strError)
        ' InitializeDataTable, just below, has to run before the loop, because MarketDescription,
        ' ActuatorDescription, ActuatorMfgPartNumber and ValveDescription are not among the
        ' columns GetQuickQuoteDataTable adds, and DataRow rejects writes to unknown columns.
        If strError <> string.Empty then return Nothing

        'Initialize to add extra columns
        ScheduleDataManager.InitializeDataTable(dt, headerList, ScheduleTableName.QuickQuote, false)

        ' Populate the schedule data rows

        Dim lut As Dictionary(Of String, SwLookupTable) = LoadQuickQuoteLookupTables(strError)
        If strError <> string.Empty then return Nothing

        For Each dr As DataRow In dt.rows
            ' TableName holds the source table of the last LoadFromTable pass that matched this
            ' row. Rows that no pass matched reach the Select with only MarketDescription set.
            Dim stablename as String = SwDataRow.GetStringValue(dr, "TableName", "", "")
            Dim lookup As SwLookupTable = Nothing
            dr("MarketDescription") = SwDataRow.GetStringValue(dr, "PartNumber", "", "")
            ' All screens/controls bind to this property

            'add to match properties/columns
            Select Case stablename

                ' An actuator row's PartNumber is its MfgPartNumber, so its description and part
                ' number are copied back from the full Actuators table.
                Case "Actuators"
                    If lut.trygetvalue(stablename, lookup) then
                        Dim actuator As DataRow = lookup.FindRow("MfgPartNumber",  SwDataRow.GetStringValue(dr, "PartNumber", "", ""), strError)
                        If strError <> String.Empty Then Return Nothing
                        dr("ActuatorDescription") = SwDataRow.GetStringValue(actuator, "ActuatorDescription", "", "")
                        dr("ActuatorMfgPartNumber") = SwDataRow.GetStringValue(actuator, "MfgPartNumber", "", "")
                    End If
                ' A valve assembly row is resolved in three lookups. The assembly row gives the
                ' valve and actuator part numbers, then Actuators supplies the actuator
                ' description and ValveBodies the valve description. The two local strings carry
                ' those part numbers into the later lookups and stay empty if ValveAssemblies is
                ' missing from the dictionary.
                Case "ValveAssemblies"
                    Dim valvePartNumberString As string = String.Empty
                    Dim actuatorPartNumberstring As string = String.Empty
                    If lut.trygetvalue(stablename, lookup) then
                        Dim valveassembly As DataRow = lookup.FindRow("AssemblyMfgPartNumber", SwDataRow.GetStringValue(dr, "PartNumber", "", ""), strError)
                        dr("ValveMfgPartNumber") = SwDataRow.GetStringValue(valveassembly, "ValveMfgPartNumber", "", "")
                        ' ValveDescription first takes the row's own Description, which the
                        ' ValveAssemblies pass of LoadFromTable has already replaced with the
                        ' valve body's description. The ValveBodies lookup below overwrites it
                        ' when that table is present.
                        dr("ValveDescription") = SwDataRow.GetStringValue(dr, "Description", "", "")
                        dr("ActuatorMfgPartNumber") = SwDataRow.GetStringValue(valveassembly, "ActuatorMfgPartNumber", "", "")
                        valvePartNumberString = SwDataRow.GetStringValue(valveassembly, "ValveMfgPartNumber", "", "")
                        actuatorPartNumberstring = SwDataRow.GetStringValue(valveassembly, "ActuatorMfgPartNumber", "", "")
                    End If

                    ' Runs even when the assembly lookup above did not, in which case the actuator
                    ' part number searched for is empty.
                    If lut.trygetvalue("Actuators", lookup) then
                        Dim actuator As DataRow = lookup.findrow("MfgPartNumber", actuatorPartNumberstring, strerror)
                        if strError <> string.Empty then Return Nothing
                        dr("ActuatorDescription") = SwDataRow.GetStringValue(actuator, "ActuatorDescription", "", "")
                    End If

                    If lut.trygetvalue("ValveBodies", lookup) then
                        dim valve as DataRow = lookup.FindRow("MfgPartNumber", valvepartnumberstring, strerror)
                        if strerror <> string.Empty then Return Nothing
                        dr("ValveDescription") = SwDataRow.GetStringValue(valve, "ValveDescription", "", "")
                    End If
            End Select

        Next


        ' Return
        Return dt

    End Function


    ''' <summary>
    ''' Runs a fixed pipeline: union the part sources, add the typed columns, and enrich rows from
    ''' Actuators, Accessories and ValveAssemblies. It then adds valve body styles, the multiplier
    ''' and a final Actuators pass. Order matters where passes write the same columns: TableName and
    ''' PartType end up from the last pass that matched a row. Any failure returns Nothing.
    ''' </summary>
    Public Shared Function GetQuickQuoteDataTable(ByRef strError As String) As DataTable
        'Summary: this gets the standard Quick Quote datatale without hard code.

        ' Load from the database
        Dim dt As DataTable = qryAllPartsWithPrices(strError)
        If strError <> String.Empty Then Return Nothing

        ' Add extra columns
        SwDataTable.AddDataColumn(dt, "PartType:String", ":")
        ' Each spec pairs a column name with a type name, separated by the ':' passed as the last
        ' argument.
        SwDataTable.AddDataColumn(dt, "TableName:String", ":")
        SwDataTable.AddDataColumn(dt, "PCodeDescription:String", ":")
        SwDataTable.AddDataColumn(dt, "RowMfgPartNumber:String", ":")
        SwDataTable.AddDataColumn(dt, "ValveMfgPartNumber:String", ":")
        SwDataTable.AddDataColumn(dt, "MfgPartNumber:String", ":")
        SwDataTable.AddDataColumn(dt, "ValveBodyStyle:Integer", ":")
        SwDataTable.AddDataColumn(dt, "ValveBodySize:String", ":")
        SwDataTable.AddDataColumn(dt, "ValvePattern:String", ":")
        SwDataTable.AddDataColumn(dt, "ValveCvRating:Double", ":")
        SwDataTable.AddDataColumn(dt, "ActuatorValveCloseOff:Integer", ":")
        SwDataTable.AddDataColumn(dt, "ActuatorFailSafe:String", ":")
        SwDataTable.AddDataColumn(dt, "ActuatorSignalRange:String", ":")
        SwDataTable.AddDataColumn(dt, "PowerSupplyType:String", ":")
        SwDataTable.AddDataColumn(dt, "ActuatorAuxSwitches:String", ":")
        SwDataTable.AddDataColumn(dt, "ActuatorNemaRating:String", ":")
        ' Multiplier stays unset until LoadMultiplier fills it after the table passes.
        SwDataTable.AddDataColumn(dt, "Multiplier:Double", ":")

        ' Load from tables
        strError = LoadFromTable(dt, "Actuators", "MfgPartNumber")
        ' LoadFromTable returns its error text instead of taking strError ByRef, so its result is
        ' assigned straight to strError, and an empty string means success.
        If strError <> String.Empty Then Return Nothing

        strError = LoadFromTable(dt, "Accessories", "MfgPartNumber")
        If strError <> String.Empty Then Return Nothing

        strError = LoadFromTable(dt, "ValveAssemblies", "AssemblyMfgPartNumber")
        If strError <> String.Empty Then Return Nothing

        LoadValveBodies(dt, strError)
        If strError <> String.Empty Then Return Nothing

        LoadMultiplier(dt, strError)
        If strError <> String.Empty Then Return Nothing

        ' This pass matches rows whose PartNumber equals an actuator's ActuatorPowerSupplyType
        ' value, not its MfgPartNumber. Any row it matches is rewritten with the Actuators fields
        ' and tagged Actuators again.
        strError = LoadFromTable(dt, "Actuators", "ActuatorPowerSupplyType")
        If strError <> String.Empty Then Return Nothing

        Return dt
    End Function

    ''' <summary>
    ''' Every row gets the same value, read from the DalvirixGlobals.Current indexer with
    ''' ValveApplicationMode.Unknown. strError is never set here.
    ''' </summary>
    Private Shared Sub LoadMultiplier(ByVal dtAllParts As DataTable, ByRef strError As String)
        'Summary: Loads multiplier column
        For Each dr As DataRow In dtAllParts.Rows
            dr.Item("Multiplier") = DalvirixGlobals.Current(ValveApplicationMode.Unknown)
        Next dr
    End Sub

    ''' <summary>
    ''' Finds each row's valve assembly by PartNumber, ignoring case, and writes the assembly's
    ''' valve part number to both ValveMfgPartNumber and MfgPartNumber. That valve's body style is
    ''' then looked up in ValveBodies. Rows with no assembly are left as they were, and rows whose
    ''' valve is missing from ValveBodies get the part numbers but no style. Both tables are read in
    ''' full on every call.
    ''' </summary>
    Private Shared Sub LoadValveBodies(ByVal dt As DataTable, ByRef strError As String)
        'Summary: Loads VAlvebody style for valves
        Dim strSQL As String = "SELECT * FROM ValveBodies"
        Dim dtValveBodies As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, strError)
        If strError <> String.Empty Then Return

        strSQL = "SELECT * FROM ValveAssemblies"
        Dim dtValveAssemblies As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, strError)
        If strError <> String.Empty Then Return

        Dim valveBodiesLut = New SwLookupTable(dtValveBodies)
        Dim assemblies = New SwLookupTable(dtValveAssemblies)
        Dim drVVassembly As DataRow
        Dim drTemp As DataRow

        For Each dr As DataRow In dt.Rows
            drVVassembly = assemblies.FindRowCaseInsensitive("AssemblyMfgPartNumber", SwDataRow.GetStringValue(dr, "PartNumber", "", ""), strError)
            If strError <> String.Empty Then Return
            If drVVassembly Is Nothing Then Continue For

            dr.Item("ValveMfgPartNumber") = SwDataRow.GetStringValue(drVVassembly, "ValveMfgPartNumber", "", "")

            dr.Item("MfgPartNumber") = SwDataRow.GetStringValue(drVVassembly, "ValveMfgPartNumber", "", "")

            ' The valve is found through the value just written to the row, so this lookup depends
            ' on the assignment above.
            drTemp = valveBodiesLut.FindRowCaseInsensitive("MfgPartNumber", SwDataRow.GetStringValue(dr, "ValveMfgPartNumber", "", ""), strError)
            If strError <> String.Empty Then Return
            If drTemp Is Nothing Then Continue For
            dr.Item("ValveBodyStyle") = SwDataRow.GetIntegerValue(drTemp, "ValveBodyStyle", 0, 0)
        Next dr

    End Sub

    ''' <summary>
    ''' Enriches dt in one pass over a full copy of strTableName. Each destination row's PartNumber
    ''' is matched, ignoring case, against strPartNumberColumnName, and unmatched rows are skipped.
    ''' Matched rows get table-specific columns, with coded integers turned into display text
    ''' through region-specific lookup tables, and every matched row is also tagged with TableName.
    ''' Errors come back as the returned string.
    ''' </summary>
    Private Shared Function LoadFromTable(ByRef dt As DataTable, ByVal strTableName As String, ByVal strPartNumberColumnName As String) As String

        Dim strError As String = String.Empty

        ' We will process the source table in one pass
        Dim strSQL As String = String.Format("SELECT * FROM {0}", strTableName)
        Dim dtSource As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, strError)
        If strError <> String.Empty Then Return strError

        ' PartNumber/Row Pairs Dictionary
        Dim swDictionary As SwLookupTable = New SwLookupTable(dtSource)
        Dim valveBodiesLut As SwLookupTable = Nothing
        Dim rowValve As DataRow = Nothing



        ' Load secondary lookup tables
        Dim lutValvesDamperSelection As LookUpTable = Nothing
        Dim lutPowerSupplyType As LookUpTable = Nothing
        Dim lutValveBodySize As LookUpTable = Nothing
        Dim lutValvePattern As LookUpTable = Nothing
        Dim lutSignalRange As LookUpTable = Nothing
        Dim lutAuxSwitches As LookUpTable = Nothing
        Dim lutNemaRating As LookUpTable = Nothing
        Dim lutValveFailSafe As LookUpTable = Nothing

        ' Only the lookup tables for the named source table are loaded here; the rest stay
        ' Nothing.
        If strTableName = "ValveAssemblies" Then

            ' Lookup to get the PartType
            strSQL = "SELECT * FROM ValveBodies"
            ' ValveBodies is read because an assembly row carries only its valve's part number;
            ' the body style, description and Cv rating come from the valve body row.
            Dim dtValveBodies As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, strError)
            If strError <> String.Empty Then Return strError

            ' Lookups for secondary info
            valveBodiesLut = New SwLookupTable(dtValveBodies)

            lutPowerSupplyType = LookUpTableDictionary.FindLookUpTable("AssemblyPowerSupplyType", DalvirixGlobals.Current.Region)
            lutValveBodySize = LookUpTableDictionary.FindLookUpTable("AssemblyValveBodySize", DalvirixGlobals.Current.Region)
            lutValvePattern = LookUpTableDictionary.FindLookUpTable("AssemblyValvePattern", DalvirixGlobals.Current.Region)
            lutSignalRange = LookUpTableDictionary.FindLookUpTable("AssemblyActuatorSignalRange", DalvirixGlobals.Current.Region)
            lutAuxSwitches = LookUpTableDictionary.FindLookUpTable("AssemblyActuatorAuxSwitches", DalvirixGlobals.Current.Region)
            lutNemaRating = LookUpTableDictionary.FindLookUpTable("AssemblyActuatorNemaRating", DalvirixGlobals.Current.Region)
            lutValveFailSafe = LookUpTableDictionary.FindLookUpTable("AssemblyActuatorFailSafe", DalvirixGlobals.Current.Region)

        ElseIf strTableName = "Actuators" Then

            'Actuators
            'ProductType Valve Actuator: "ActuatorDamperPreselect"
            'ActuatorPowerSupplyType "ActuatorPowerSupplyType"
            'ActuatorSignalRange "ActuatorSignalRange"
            'ActuatorAuxSwitches "ActuatorAuxSwitches"
            'ActuatorNemaRating "ActuatorNemaRating"
            'ActuatorDamperPreselect "ActuatorFailSafe"

            lutValvesDamperSelection = LookUpTableDictionary.FindLookUpTable("ActuatorDamperPreselect", DalvirixGlobals.Current.Region)
            lutPowerSupplyType = LookUpTableDictionary.FindLookUpTable("ActuatorPowerSupplyType", DalvirixGlobals.Current.Region)
            lutSignalRange = LookUpTableDictionary.FindLookUpTable("ActuatorSignalRange", DalvirixGlobals.Current.Region)
            lutAuxSwitches = LookUpTableDictionary.FindLookUpTable("ActuatorAuxSwitches", DalvirixGlobals.Current.Region)
            lutNemaRating = LookUpTableDictionary.FindLookUpTable("ActuatorNemaRating", DalvirixGlobals.Current.Region)
            ' Actuators reuse the assembly fail-safe lookup table rather than an actuator-specific
            ' one.
            lutValveFailSafe = LookUpTableDictionary.FindLookUpTable("AssemblyActuatorFailSafe", DalvirixGlobals.Current.Region)
        ElseIf strTableName = "ValveBodies" Then

            lutValveBodySize = LookUpTableDictionary.FindLookUpTable("ValveBodySize", DalvirixGlobals.Current.Region)
            lutValvePattern = LookUpTableDictionary.FindLookUpTable("ValvePattern", DalvirixGlobals.Current.Region)

        End If

        For Each drDestination As DataRow In dt.Rows
            Dim dr As LookUpValue
            'Load From standard database columns

            Dim srcRow As DataRow = swDictionary.FindRowCaseInsensitive(strPartNumberColumnName, SwDataRow.GetStringValue(drDestination, "PartNumber", "", ""), strError)
            If strError <> String.Empty Then Return strError
            ' Rows from other sources, or with no match in this table, are left untouched,
            ' TableName included.
            If srcRow Is Nothing Then Continue For

            Select Case strTableName
                Case "PipingParts"

                    drDestination("PartType") = SwDataRow.GetStringValue(srcRow, "PartType", "", "")

                Case "Accessories"

                    drDestination("PartType") = SwDataRow.GetStringValue(srcRow, "ProductType", "", "")

                Case "ValveAssemblies"

                    ' Lookup to get the PartType
                    rowValve = valveBodiesLut.FindRowCaseInsensitive("MfgPartNumber", SwDataRow.GetStringValue(srcRow, "ValveMfgPartNumber", "", ""), strError)
                    If strError <> String.Empty Then Return strError
                    ' PartType is translated short text keyed by the valve's body style; for
                    ' example, style 3 gives the key ValveBodyStyle-3-ShortText. Description is
                    ' replaced by the valve body's description.
                    drDestination("PartType") = DalvirixTextTranslations.GetText("ValveBodyStyle-" & SwDataRow.GetIntegerValue(rowValve, "ValveBodyStyle", 0, 0) & "-ShortText", "")
                    drDestination("Description") = SwDataRow.GetStringValue(rowValve, "ValveDescription", "", "")

                    ' Each coded column is mapped through its lookup table by integer value. When
                    ' no entry matches, the destination column keeps whatever it already held.
                    dr = lutPowerSupplyType.FindByValue(SwDataRow.GetIntegerValue(srcRow, "AssemblyPowerSupplyType", 0, 0))
                    If Not (dr Is Nothing) Then drDestination("PowerSupplyType") = dr.DisplayText

                    dr = lutValveBodySize.FindByValue(SwDataRow.GetIntegerValue(srcRow, "AssemblyValveBodySize", 0, 0))
                    If Not (dr Is Nothing) Then drDestination("ValveBodySize") = dr.DisplayText

                    dr = lutValvePattern.FindByValue(SwDataRow.GetIntegerValue(srcRow, "AssemblyValvePattern", 0, 0))
                    If Not (dr Is Nothing) Then drDestination("ValvePattern") = dr.DisplayText

                    drDestination("ValveCvRating") = SwDataRow.GetDoubleValue(rowValve, "ValveCvRating", 0, 0)
                    Dim allItems as String = String.Empty
                    ' The signal range is stored as pipe-separated codes, each mapped to display
                    ' text and joined with "; ". For "2|5" with both codes found, n is 1 on the
                    ' first pass, so "; " follows the first text. On the second pass n equals the
                    ' count of 2, so nothing follows. A single code gets no separator.
                    dim actuatorSignalRange as string = SwDataRow.GetStringValue(srcRow, "AssemblyActuatorSignalRange", "", "")
                    dim values1 As List(Of Integer) = Types.SwString.StrSplitToIntegerList(actuatorSignalRange, "|")
                    dim n As Integer = 1
                    For Each value As Integer in values1
                        dr = lutSignalRange.FindByValue(value)
                        If Not (dr Is Nothing) Then allItems &= dr.DisplayText & IIf(values1.Count > 1 And Not (values1.Count = n), "; ", "").ToString
                        n += 1
                    Next
                    drDestination("ActuatorSignalRange") = allItems


                    dr = lutAuxSwitches.FindByValue(SwDataRow.GetIntegerValue(srcRow, "AssemblyActuatorAuxSwitches", 0, 0))
                    If Not (dr Is Nothing) Then drDestination("ActuatorAuxSwitches") = dr.DisplayText

                    dr = lutNemaRating.FindByValue(SwDataRow.GetIntegerValue(srcRow, "AssemblyActuatorNemaRating", 0, 0))

                    If Not (dr Is Nothing) Then drDestination("ActuatorNemaRating") = dr.DisplayText

                    dr = lutValveFailSafe.FindByValue(SwDataRow.GetIntegerValue(srcRow, "AssemblyActuatorFailSafe", 0, 0))
                    If Not (dr Is Nothing) Then drDestination("ActuatorFailSafe") = dr.DisplayText

                    ' Close-off is copied as a plain integer rather than looked up.
                    drDestination("ActuatorValveCloseOff") = SwDataRow.GetIntegerValue(srcRow, "ActuatorValveCloseOff", 0, 0)

                Case "Actuators"

                    'damper preselect
                    dr = lutValvesDamperSelection.FindByValue(SwDataRow.GetIntegerValue(srcRow, "ActuatorDamperPreselect", 0, 0))
                    ' For actuators, PartType is the display text of the damper preselect code.
                    If Not (dr Is Nothing) Then drDestination("PartType") = dr.DisplayText

                    dr = lutPowerSupplyType.FindByValue(SwDataRow.GetIntegerValue(srcRow, "ActuatorPowerSupplyType", 0, 0))
                    If Not (dr Is Nothing) Then drDestination("PowerSupplyType") = dr.DisplayText
                    Dim allItems As String = String.Empty
                    ' Joins the signal range exactly as the assembly case above does, with i as
                    ' the position counter.
                    Dim values As List(Of Integer) = Types.SwString.StrSplitToIntegerList(SwDataRow.GetStringValue(srcRow, "ActuatorSignalRange", "", ""), "|")
                    Dim i As Integer = 1
                    For Each value In values
                        dr = lutSignalRange.FindByValue(value)
                        If Not (dr Is Nothing) Then allItems &= dr.DisplayText & IIf(values.Count > 1 And Not (values.Count = i), "; ", "").ToString
                        i += 1
                    Next
                    drDestination("ActuatorSignalRange") = allItems

                    dr = lutAuxSwitches.FindByValue(SwDataRow.GetIntegerValue(srcRow, "ActuatorAuxSwitches", 0, 0))
                    If Not (dr Is Nothing) Then drDestination("ActuatorAuxSwitches") = dr.DisplayText

                    dr = lutNemaRating.FindByValue(SwDataRow.GetIntegerValue(srcRow, "ActuatorNemaRating", 0, 0))
                    If Not (dr Is Nothing) Then drDestination("ActuatorNemaRating") = dr.DisplayText

                    ' Fail-safe text is looked up with the ActuatorDamperPreselect code in the
                    ' assembly fail-safe table loaded for actuators.
                    dr = lutValveFailSafe.FindByValue(SwDataRow.GetIntegerValue(srcRow, "ActuatorDamperPreselect", 0, 0))
                    If Not (dr Is Nothing) Then drDestination("ActuatorFailSafe") = dr.DisplayText

                Case "ValveBodies"
                    'damper preselect
                    dr = lutValvesDamperSelection.FindByValue(SwDataRow.GetIntegerValue(srcRow, "ActuatorDamperPreselect", 0, 0))
                    drDestination("PartType") = dr.DisplayText

                    dr = lutValveBodySize.FindByValue(SwDataRow.GetIntegerValue(srcRow, "ValveBodySize", 0, 0))
                    drDestination("ValveBodySize") = dr.DisplayText

                    dr = lutValvePattern.FindByValue(SwDataRow.GetIntegerValue(srcRow, "ValvePattern", 0, 0))
                    drDestination("ValvePattern") = dr.DisplayText

                Case Else
                    drDestination("PartType") = strTableName

            End Select

            ' Set for every matched row, so a later call that matches the same row replaces the
            ' tag that GetQuickQuoteDataTableForWeb switches on.
            drDestination("TableName") = strTableName

        Next

        Return strError
    End Function

    ''' <summary>
    ''' Copies six named columns from each source row into a new row of dtTarget, so the target must
    ''' have all six; other source columns are not carried over. Strings are read through SwDataRow
    ''' with empty fallbacks and ListPrice with 0 fallbacks. The source table itself is not changed.
    ''' </summary>
    Private Shared Sub AddRows(ByVal dtSource As DataTable, ByRef dtTarget As DataTable)
        'Summary: Add rows back
        Dim newDrSource As DataRow
        Dim oldDrSource As DataRow

        For Each oldDrSource In dtSource.Rows()
            ' NewRow gives a row with the target's schema, and it joins the table only at
            ' Rows.Add.
            newDrSource = dtTarget.NewRow

            newDrSource("PartNumber") = SwDataRow.GetStringValue(oldDrSource, "PartNumber", "", "")
            newDrSource("Description") = SwDataRow.GetStringValue(oldDrSource, "Description", "", "")
            newDrSource("AssemblyDatasheetLink") = SwDataRow.GetStringValue(oldDrSource, "AssemblyDatasheetLink", "", "")
            newDrSource("AssemblyImageLink") = SwDataRow.GetStringValue(oldDrSource, "AssemblyImageLink", "", "")
            newDrSource("AssemblyInstallationLink") = SwDataRow.GetStringValue(oldDrSource, "AssemblyInstallationLink", "", "")
            newDrSource("ListPrice") = SwDataRow.GetDoubleValue(oldDrSource, "ListPrice", 0, 0)
            dtTarget.Rows.Add(newDrSource)

        Next oldDrSource
        Return
    End Sub

End Class
