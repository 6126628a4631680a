' Builds the lookup lists behind a retrofit selection. For valves, each query narrows the
' ValveRetrofit table by the choices made so far (type, company, body model, size, close-off
' pressure, pattern), and the last step joins the matching actuators with current list prices. For
' dampers, it lists competitor manufacturers and models from DamperRetrofit and maps a model to
' recommended actuators. The methods hold no state and read through the global connection, so the
' only order they need is that callers pass values returned by the earlier steps. Actuator results
' are reworked in memory: enumeration columns are filled, NVF preselect text gets a direction,
' AFB/AFX pressures are swapped in, listed TF parts are dropped and linkage assemblies take their
' combined price.
Imports System.Collections.Generic
Imports Aldenor.Types
Imports Aldenor.Data
Imports Aldenor.Localization
Imports Aldenor.Windows
Imports System.Windows.Forms

''' <summary>
''' Has only Shared functions and no fields, so nothing carries over between calls except what the
''' caller passes back in.
''' </summary>
Public Class RetrofitTables

    '====================================================================================================
    'VALVE SELECTION (Retrofit) - Queries in ValveRetrofit table
    '====================================================================================================


    'Returns List of Valve Types for Retrofit
    Public Shared Function LoadValveRetroTypes() As DataView
        ' Built in memory, not queried. ValveType keeps the fixed English key that later queries
        ' compare against ValveRetrofit.ValveType. ValveTypeText holds the translated label for
        ' display. The list has exactly two rows.
        Dim tblValveTypes As New DataTable
        tblValveTypes.Columns.Add("ValveType") 'INVARIANT REFERENCE
        tblValveTypes.Columns.Add("ValveTypeText")
        Dim rowValveType As DataRow = Nothing
        rowValveType = tblValveTypes.NewRow
        rowValveType("ValveType") = "Butterfly Valve"
        rowValveType("ValveTypeText") = DalvirixTextTranslations.GetText("ValveType.Butterfly", "")
        tblValveTypes.Rows.Add(rowValveType)
        rowValveType = tblValveTypes.NewRow
        rowValveType("ValveType") = "Globe Valve"
        rowValveType("ValveTypeText") = DalvirixTextTranslations.GetText("ValveType.Globe", "")
        tblValveTypes.Rows.Add(rowValveType)

        Return New DataView(tblValveTypes)
    End Function


    'Returns List of Valve Manufacturers for Retrofit
    Public Shared Function LoadValveRetroCompanies( _
        ByVal valveType As String) As DataView

        Dim errorMessage As String = String.Empty

        ' Callers pass the ValveType key from LoadValveRetroTypes, not the translated text.
        ' DISTINCT here works on whole ValveCompany cells, and one cell may hold several
        ' companies.
        Dim strSql As String = "SELECT DISTINCT ValveRetrofit.ValveCompany " & _
            "FROM ValveRetrofit " & _
            "WHERE ValveRetrofit.ValveType = " & SwString.StrSql(valveType) & " " & _
            "ORDER BY ValveRetrofit.ValveCompany"

        Dim tblValveRetrofit As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "ValveRetrofit", errorMessage)

        Dim uniqueCompanies As New List(Of String)

        ' Each cell is split on a backslash, and names are kept in first-seen order without
        ' repeats. For example, cells "A\B" and "B\C" give A, B, C. Empty cells and empty pieces
        ' (as in "A\\B") are skipped.
        For Each loadedRow As DataRow In tblValveRetrofit.Rows
            Dim strValveCompany As String = SwDataRow.GetStringValue(loadedRow, "ValveCompany", "", "")
            If Not strValveCompany = String.Empty Then
                For Each company As String In strValveCompany.Split(New String() {"\"}, StringSplitOptions.RemoveEmptyEntries)
                    If Not uniqueCompanies.Contains(company) Then
                        uniqueCompanies.Add(company)
                    End If
                Next
            End If

        Next


        'Creates DataTable - IE: Return Distinct Table from LoadValveRetroCompanies Function
        Dim tblValveCompanies As New DataTable
        tblValveCompanies.Columns.Add("ValveCompany")

        Dim tblValveCompaniesView As DataView = Nothing
        Dim rowValveCompanies As DataRow = Nothing

        For Each company As String In uniqueCompanies
            rowValveCompanies = tblValveCompanies.NewRow
            rowValveCompanies("ValveCompany") = company
            tblValveCompanies.Rows.Add(rowValveCompanies)
        Next

        ' Sorting the view restores alphabetical order, which the split loses even though the SQL
        ' was ordered. Each name returned is a single piece, which is why later queries match
        ' ValveCompany with LIKE %name% rather than equality.
        tblValveCompaniesView = New DataView(tblValveCompanies)
        tblValveCompaniesView.Sort = "ValveCompany"

        Return tblValveCompaniesView
    End Function


    'Returns List of Valve Description for Retrofit
    Public Shared Function LoadValveRetroBodyModels( _
        ByVal valveType As String, _
        ByVal valveCompany As String) As DataView

        Dim errorMessage As String = ""

        ' Company is matched by substring, so a row whose cell lists "A\B" is found when the user
        ' picked A. Type and body model must match exactly.
        Dim strSql As String = "SELECT DISTINCT ValveRetrofit.ValveBodyModel FROM ValveRetrofit WHERE ValveRetrofit.ValveType = " & SwString.StrSql(valveType) & " AND ValveRetrofit.ValveCompany LIKE " & SwString.StrSql("%" & valveCompany & "%") & " ORDER BY ValveRetrofit.ValveBodyModel"
        Dim tblBodyModels As DataTable = _
            DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "ValveRetrofit", errorMessage)
        ' Returned without a view sort, so the order comes from the SQL ORDER BY. The company list
        ' is different: it has to sort its view.
        Return New DataView(tblBodyModels)

    End Function


    'Returns List of Valve Size for Retrofit
    Public Shared Function LoadValveRetroBodySize( _
        ByVal valveType As String, _
        ByVal valveCompany As String, _
        ByVal valveBodyModel As String) As DataView

        Dim errorMessage As String = ""
        ' This is the next step of the cascade, so valveBodyModel should be one of the values
        ' LoadValveRetroBodyModels returned for the same type and company.
        Dim strSql As String = "SELECT DISTINCT ValveRetrofit.ValveSize " & _
            "FROM ValveRetrofit " & _
            "WHERE ValveRetrofit.ValveType = " & SwString.StrSql(valveType) & " " & _
            "AND ValveRetrofit.ValveCompany LIKE " & SwString.StrSql("%" & valveCompany & "%") & " " & _
            "AND ValveRetrofit.ValveBodyModel = " & SwString.StrSql(valveBodyModel) & " " & _
            "ORDER BY ValveRetrofit.ValveSize"
        Dim tblBodySize As DataTable = _
            DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "ValveRetrofit", errorMessage)
        Return New DataView(tblBodySize)

    End Function


    'Returns List of Close Off Pressures for Retrofit
    Public Shared Function LoadValveRetroCloseOffPressure( _
        ByVal valveType As String, _
        ByVal valveCompany As String, _
        ByVal valveBodyModel As String, _
        ByVal valveSize As Integer) As DataView

        Dim errorMessage As String = ""
        ' valveSize is an Integer concatenated straight into the SQL without quoting. The pressure
        ' values in the later queries are added the same way.
        Dim strSql As String = "SELECT DISTINCT ValveRetrofit.CloseOffPsi " & _
            "FROM ValveRetrofit " & _
            "WHERE ValveRetrofit.ValveType = " & SwString.StrSql(valveType) & " " & _
            "AND ValveRetrofit.ValveCompany LIKE " & SwString.StrSql("%" & valveCompany & "%") & " " & _
            "AND ValveRetrofit.ValveBodyModel = " & SwString.StrSql(valveBodyModel) & " " & _
            "AND ValveRetrofit.ValveSize = " & valveSize & " " & _
            "ORDER BY ValveRetrofit.CloseOffPsi"
        Dim tblCloseOffPressure As DataTable = _
            DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "ValveRetrofit", errorMessage)

        ' A second query reads the alternate rating column CloseOffPsiAfbx for the same rows. Both
        ' result sets feed one list, so the user can pick a pressure found in either column.
        strSql = "SELECT DISTINCT ValveRetrofit.CloseOffPsiAfbx " & _
            "FROM ValveRetrofit " & _
            "WHERE ValveRetrofit.ValveType = " & SwString.StrSql(valveType) & " " & _
            "AND ValveRetrofit.ValveCompany LIKE " & SwString.StrSql("%" & valveCompany & "%") & " " & _
            "AND ValveRetrofit.ValveBodyModel = " & SwString.StrSql(valveBodyModel) & " " & _
            "AND ValveRetrofit.ValveSize = " & valveSize
        Dim tblCloseOffPressureAfbx As DataTable = _
            DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "ValveRetrofit", errorMessage)

        ' Worked example: CloseOffPsi values 50 and 100 plus CloseOffPsiAfbx values 0, 150 and 100
        ' merge to 50, 100, 0, 150. The zero is dropped by the psiValue > 0 test below, and the
        ' view sorts to 50, 100, 150. Because 0 is passed as the default arguments, any 0 the
        ' reads produce is dropped the same way.
        Dim uniqueCloseOffPressures As New List(Of Integer)

        For Each loadedRow As DataRow In tblCloseOffPressure.Rows
            Dim closeOffPsi As Integer = SwDataRow.GetIntegerValue(loadedRow, "CloseOffPsi", 0, 0)
            If Not uniqueCloseOffPressures.Contains(closeOffPsi) Then
                uniqueCloseOffPressures.Add(closeOffPsi)
            End If
        Next

        For Each loadedRow As DataRow In tblCloseOffPressureAfbx.Rows
            Dim closeOffPsiAfbx As Integer = SwDataRow.GetIntegerValue(loadedRow, "CloseOffPsiAfbx", 0, 0)
            If Not uniqueCloseOffPressures.Contains(closeOffPsiAfbx) Then
                uniqueCloseOffPressures.Add(closeOffPsiAfbx)
            End If
        Next

        Dim tblCloseOffPresuresValues As New DataTable
        Dim rowCloseOffPresuresValues As DataRow = Nothing
        Dim tblCloseOffPresuresValuesView As DataView
        'Construct the data table containing the valid values.
        tblCloseOffPresuresValues.Columns.Add("CloseOffPsi", GetType(Integer))
        For Each psiValue As Integer In uniqueCloseOffPressures
            If psiValue > 0 Then
                rowCloseOffPresuresValues = tblCloseOffPresuresValues.NewRow
                rowCloseOffPresuresValues("CloseOffPsi") = psiValue
                tblCloseOffPresuresValues.Rows.Add(rowCloseOffPresuresValues)
            End If
        Next
        tblCloseOffPresuresValuesView = New DataView(tblCloseOffPresuresValues)
        tblCloseOffPresuresValuesView.Sort = "CloseOffPsi"

        Return tblCloseOffPresuresValuesView

    End Function


    'Returns a DataView with retrofit configurations for Butterfly and Globe valves
    Public Shared Function LoadValveRetroValvePattern( _
        ByVal valveType As String, _
        ByVal valveCompany As String, _
        ByVal valveBodyModel As String, _
        ByVal valveSize As Integer, _
        ByVal valveCloseOffPressure As Integer) As DataView

        Dim errorMessage As String = String.Empty

        ' A pattern qualifies when the chosen pressure equals either rating column. This matches
        ' how LoadValveRetroCloseOffPressure offered values from both columns.
        Dim strSql As String = "SELECT DISTINCT ValveRetrofit.ValveConfiguration " & _
            "FROM ValveRetrofit " & _
            "WHERE ValveRetrofit.ValveType = " & SwString.StrSql(valveType) & " " & _
            "AND ValveRetrofit.ValveCompany LIKE " & SwString.StrSql("%" & valveCompany & "%") & " " & _
            "AND ValveRetrofit.ValveBodyModel = " & SwString.StrSql(valveBodyModel) & " " & _
            "AND ValveRetrofit.ValveSize = " & valveSize & " " & _
            "AND (ValveRetrofit.CloseOffPsi = " & valveCloseOffPressure & " OR ValveRetrofit.CloseOffPsiAfbx = " & valveCloseOffPressure & ") " & _
            "ORDER BY ValveRetrofit.ValveConfiguration"

        ' The configuration values returned here become valvePattern for
        ' GetValveRetroDescAndConfig and LoadValveActuatorDetailRetrofit, which both compare
        ' ValveConfiguration exactly.
        Dim tblValvePatterns As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "ValveRetrofit", errorMessage)
        Return New DataView(tblValvePatterns)
    End Function


    Public Shared Function GetValveRetroDescAndConfig( _
        ByVal valveType As String, _
        ByVal valveCompany As String, _
        ByVal valveBodyModel As String, _
        ByVal valveSize As Integer, _
        ByVal valveCloseOffPressure As Integer, _
        ByVal valvePattern As String) As DataView

        Dim errorMessage As String = String.Empty

        ' Unlike the pattern query, this one compares only CloseOffPsi. A pressure that was
        ' offered only through CloseOffPsiAfbx therefore returns no rows here.
        Dim strSql As String = "SELECT DISTINCTROW " & _
            "ValveRetrofit.ValveConfiguration, " & _
            "ValveRetrofit.BodyType, " & _
            "ValveRetrofit.FlowType, " & _
            "ActuatorSeries " & _
            "FROM ValveRetrofit " & _
            "WHERE ValveRetrofit.ValveType = " & SwString.StrSql(valveType) & " " & _
            "AND ValveRetrofit.ValveCompany LIKE " & SwString.StrSql("%" & valveCompany & "%") & " " & _
            "AND ValveRetrofit.ValveBodyModel = " & SwString.StrSql(valveBodyModel) & " " & _
            "AND ValveRetrofit.ValveSize = " & valveSize & " " & _
            "AND ValveRetrofit.CloseOffPsi = " & valveCloseOffPressure & " " & _
            "AND ValveRetrofit.ValveConfiguration = " & SwString.StrSql(valvePattern)

        Dim tblValvePatterns As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "ValveRetrofit", errorMessage)
        Return New DataView(tblValvePatterns)
    End Function


    '====================================================================================================
    'DAMPER ACTUATOR SELECTION (Retrofit) - Queries in ActuatorRetrofit table
    '====================================================================================================

    Public Shared Function LoadDamperActuatorsManufacturers() As DataView

        Dim tblManufacturers As DataTable = Nothing
        ' Manufacture cells may list several makers separated by "/", not the backslash used for
        ' valve companies. They are split, deduplicated in first-seen order and re-sorted on the
        ' view, the same way as in LoadValveRetroCompanies.
        Dim strSql As String = "SELECT DISTINCT DamperRetrofit.Manufacture " & _
            "FROM DamperRetrofit " & _
            "ORDER BY DamperRetrofit.Manufacture"
        Dim errorMessage As String = String.Empty
        tblManufacturers = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, errorMessage)

        Dim uniqueManfacturers As New List(Of String)

        For Each loadedRow As DataRow In tblManufacturers.Rows
            Dim strDamperManufacturer As String = SwDataRow.GetStringValue(loadedRow, "Manufacture", "", "")
            If Not strDamperManufacturer = String.Empty Then
                For Each manufacturer As String In strDamperManufacturer.Split(New String() {"/"}, StringSplitOptions.RemoveEmptyEntries)
                    If Not uniqueManfacturers.Contains(manufacturer) Then
                        uniqueManfacturers.Add(manufacturer)
                    End If
                Next
            End If
        Next

        Dim tblDamperManfacturers As New DataTable
        tblDamperManfacturers.Columns.Add("Manufacture")

        Dim tblDamperManfacturersView As DataView = Nothing
        Dim rowDamperManfacturers As DataRow = Nothing

        For Each manufacturer As String In uniqueManfacturers
            rowDamperManfacturers = tblDamperManfacturers.NewRow
            rowDamperManfacturers("Manufacture") = manufacturer
            tblDamperManfacturers.Rows.Add(rowDamperManfacturers)
        Next

        tblDamperManfacturersView = New DataView(tblDamperManfacturers)
        tblDamperManfacturersView.Sort = "Manufacture"

        Return tblDamperManfacturersView
    End Function


    Public Shared Function LoadDamperActuatorModelsRetrofit( _
        ByVal strManufacturer As String) As DataView

        ' There is no DISTINCT, so this returns one row per DamperRetrofit record whose
        ' Manufacture contains the name. The substring match fits the single manufacturer pieces
        ' returned by LoadDamperActuatorsManufacturers.
        Dim strSql As String = "SELECT DamperRetrofit.CompetitorModel " & _
            "FROM DamperRetrofit " & _
            "WHERE DamperRetrofit.Manufacture LIKE " & SwString.StrSql("%" & strManufacturer & "%") & " " & _
            "ORDER BY DamperRetrofit.CompetitorModel"

        Dim tblModels As DataTable = Nothing
        Dim errorMessage As String = String.Empty
        tblModels = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, errorMessage)

        Return New DataView(tblModels)
    End Function


    Public Shared Function IsFireAndSmoke( _
        ByVal strCompetitorModel As String) As Boolean

        ' Reads one DamperRetrofit row by exact model and returns its IsFireAndSmoke flag. The
        ' model string is expected to be one returned by LoadDamperActuatorModelsRetrofit.
        Dim strSql As String = "SELECT * FROM DamperRetrofit WHERE CompetitorModel = " & SwString.StrSql(strCompetitorModel)
        Dim rowComp As DataRow = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataRow(strSql, "")
        Return SwDataRow.GetBooleanValue(rowComp, "IsFireAndSmoke")
    End Function


    Public Shared Function LoadDamperActuatorModelDetailRetrofit( _
    ByVal strCompetitorModel As String) As DataView

        Dim errorMessage As String = String.Empty
        ' isWindows only changes how StrSqlDate writes the date literal for the price cutoff.
        Dim isWindows As Boolean = DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows

        ' The mapping table links a competitor model to one or more actuator part numbers. The
        ' inner joins drop mappings with no matching DamperRetrofit or Actuators row, and
        ' RecommendOrder sets the order. The subquery takes the latest price with ActiveDate not
        ' after now, from the CAD column when PriceUnits is Canada and the US column otherwise.
        Dim strSql As String = "SELECT " & _
                   "DamperRetrofit.PowerSupply," & _
                   "DamperRetrofit.ControlSignal, " & _
                   "DamperRetrofit.Feedback," & _
                   "DamperRetrofit.Torque," & _
                   "DamperRetrofit.Runtime, " & _
                   "DamperRetrofitToDalvirixActuators.*, " & _
                   "Actuators.*, " & _
                   "DamperRetrofitToDalvirixActuators.CompetitorModel, " & _
                   " (SELECT TOP 1 ListPrice" & _
                       SwString.IIf(DalvirixGlobals.Current.PriceUnits = DalvirixCountry.Canada, "CAD", "US") & " " & _
                       "FROM PriceList " & _
                       "WHERE PriceList.MfgPartNumber = Actuators.MfgPartNumber " & _
                       "AND PriceList.ActiveDate <= " & DalvirixTable.StrSqlDate(Date.Now, isWindows) & " " & _
                       "ORDER BY PriceList.ActiveDate DESC) As ListPrice" & _
                   " FROM (DamperRetrofitToDalvirixActuators INNER JOIN DamperRetrofit " & _
                   "ON DamperRetrofitToDalvirixActuators.CompetitorModel = DamperRetrofit.CompetitorModel) " & _
                   "INNER JOIN Actuators ON DamperRetrofitToDalvirixActuators.DalvirixActuatorMfgPartNumber = Actuators.MfgPartNumber " & _
                   "WHERE DamperRetrofitToDalvirixActuators.CompetitorModel=" & SwString.StrSql(strCompetitorModel) & " " & _
                   "ORDER BY RecommendOrder"

        Dim tblActuators As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, errorMessage)
        ' On a failed query the error is shown to the user and Nothing is returned, so callers
        ' must check for Nothing before using the view.
        If tblActuators Is Nothing Then
            DalvirixMessageBox.ShowError("Unable to load Actuators: " & errorMessage)
            Return Nothing
        End If

        Dim enums() As String = { _
            "ActuatorAuxSwitches", _
            "ActuatorSignal", _
            "ActuatorSignalRange", _
            "ActuatorConnection", _
            "ActuatorProductLine", _
            "ActuatorRunningTime", _
            "ActuatorDamperPreselect", _
            "ActuatorPowerSourceFlags", _
            "ActuatorPositionFeedback"}
        ' All three actuator loaders in this class pass the same nine enumeration column names, so
        ' damper and valve results come back with the same enumeration columns.
        DalvirixTable.PopulateEnumerations(tblActuators, enums)
        ' Datasheets are stored per language ("EN=a.pdf|DE=b.pdf"), as ActuatorTable reads them;
        ' the schedule opens the one of the current language.
        For Each row As DataRow In tblActuators.Rows
            row("ActuatorDatasheet") = DalvirixTable.ParseDatasheetColumn(SwDataRow.GetStringValue(row, "ActuatorDatasheet", "", ""))
        Next

        Dim versionView As New DataView(tblActuators)

        Return versionView
    End Function


    Public Shared Function LoadValveActuatorDetailRetrofit( _
        ByVal valveType As String, _
        ByVal valveCompany As String, _
        ByVal valveBodyModel As String, _
        ByVal valveSize As Integer, _
        ByVal valveCloseOffPressure As Integer, _
        ByVal valvePattern As String) As DataView

        ' Actuators join by part-number prefix. An ActuatorSeries value S starting with NV matches
        ' only part numbers of S followed by a digit; any other series matches any suffix. The two
        ' price subqueries each pick the latest price dated no later than now, one for the linkage
        ' and one for the actuator, using the CAD or US column by PriceUnits. isWindows only
        ' changes how that date literal is written.
        Dim isWindows As Boolean = DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows

        ' Note that in this SQL a join is made between the matchng actuators and their price.
        ' The trick is that if both a linkage and the retrofit actuator are with the same MfgPartNumber 
        ' it would cause the available actuator to appear twice in the resultset. 
        ' To avoid it the join is made using the DISTINCT (SELECT TOP 1 .. ) structure as well. 
        Dim strSql As String = "SELECT DISTINCT " & _
        "vr.ValveType, vr.ValveCompany, vr.ValveSeries, vr.ValveBodyModel, vr.ValveConfiguration, vr.ValveSize, vr.FlowType, vr.BodyType, " & _
        " vr.ActuatorQty," & _
        " vr.CloseOffPsi," & _
        " vr.CloseOffPsiAfbx," & _
        " vr.Linkage," & _
        " vr.LinkageDescription," & _
        " vr.LinkageSeries," & _
        " Actuators.*," & _
        " (SELECT TOP 1 ListPrice" & _
            SwString.IIf(DalvirixGlobals.Current.PriceUnits = DalvirixCountry.Canada, "CAD", "US") & " " & _
            "FROM PriceList " & _
            "WHERE PriceList.MfgPartNumber = vr.Linkage " & _
            "AND PriceList.ActiveDate <= " & DalvirixTable.StrSqlDate(Date.Now, isWindows) & " " & _
            "ORDER BY PriceList.ActiveDate DESC) As LinkageListPrice," & _
        " (SELECT TOP 1 ListPrice" & _
            SwString.IIf(DalvirixGlobals.Current.PriceUnits = DalvirixCountry.Canada, "CAD", "US") & " " & _
            "FROM PriceList " & _
            "WHERE PriceList.MfgPartNumber = Actuators.MfgPartNumber " & _
            "AND PriceList.ActiveDate <= " & DalvirixTable.StrSqlDate(Date.Now, isWindows) & " " & _
            "ORDER BY PriceList.ActiveDate DESC) As ListPrice " & _
            "FROM ValveRetrofit vr " & _
            "INNER JOIN Actuators ON (ActuatorSeries LIKE 'NV%' AND Actuators.MfgPartNumber LIKE vr.ActuatorSeries + '[0-9]%' ) OR (ActuatorSeries NOT LIKE 'NV%' AND Actuators.MfgPartNumber LIKE vr.ActuatorSeries + '%' ) " & _
            "WHERE vr.Region = 1 " & _
            "AND vr.ValveType = " & SwString.StrSql(valveType) & " " & _
            "AND vr.ValveCompany LIKE " & SwString.StrSql("%" & valveCompany & "%") & " " & _
            "AND vr.ValveBodyModel = " & SwString.StrSql(valveBodyModel) & " " & _
            "AND vr.ValveSize = " & valveSize & " " & _
            "AND (vr.CloseOffPsi >= " & valveCloseOffPressure & " OR (Actuators.MfgPartNumber LIKE 'AF[BX]%' AND vr.CloseOffPsiAfbx >= " & valveCloseOffPressure & ")) " & _
            "AND vr.ValveConfiguration = " & SwString.StrSql(valvePattern) & " " & _
            "AND Actuators.Region = 1 AND Actuators.ActuatorValveRetrofit <> 0 AND (ActuatorQty <=1 OR (TandemMount <> 0))"

        Dim errorMessage As String = String.Empty
        ' The pressure is a minimum: rows rated at or above the request qualify. CloseOffPsiAfbx
        ' counts only when the actuator part number starts with AFB or AFX. Rows needing more than
        ' one actuator keep only actuators with TandemMount set. Both tables are limited to Region
        ' 1, and only actuators flagged ActuatorValveRetrofit appear.
        Dim tblActuators As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, errorMessage)
        If tblActuators Is Nothing Then
            DalvirixMessageBox.ShowError("Unable to load Actuators: " & errorMessage)
            Return Nothing
        End If

        Dim enums() As String = { _
            "ActuatorAuxSwitches", _
            "ActuatorSignal", _
            "ActuatorSignalRange", _
            "ActuatorConnection", _
            "ActuatorProductLine", _
            "ActuatorRunningTime", _
            "ActuatorDamperPreselect", _
            "ActuatorPowerSourceFlags", _
            "ActuatorPositionFeedback"}
        DalvirixTable.PopulateEnumerations(tblActuators, enums)
        ' Datasheets are stored per language ("EN=a.pdf|DE=b.pdf"), as ActuatorTable reads them;
        ' the schedule opens the one of the current language.
        For Each row As DataRow In tblActuators.Rows
            row("ActuatorDatasheet") = DalvirixTable.ParseDatasheetColumn(SwDataRow.GetStringValue(row, "ActuatorDatasheet", "", ""))
        Next

        'Add damper preselect description to NVF Series Up or Down
        Dim nvfRow() As DataRow = tblActuators.Select("MfgPartNumber LIKE 'NVF%'")
        Dim rowNvf As DataRow
        For Each rowNvf In nvfRow
            Dim strMfgPartNumber As String = SwDataRow.GetStringValue(rowNvf, "MfgPartNumber", "", "")
            If strMfgPartNumber.Contains("-E") Then
                rowNvf("ActuatorDamperPreselectText") = rowNvf("ActuatorDamperPreselectText").ToString & " Down"
            Else
                rowNvf("ActuatorDamperPreselectText") = rowNvf("ActuatorDamperPreselectText").ToString & " Up"
            End If
        Next

        'Change CloseOffPsi on AFB and AFX series for Flow and Sorting
        Dim afb() As DataRow = tblActuators.Select("MfgPartNumber LIKE 'AFB%' OR MfgPartNumber LIKE 'AFX%'")
        Dim rowAfb As DataRow
        For Each rowAfb In afb
            Dim strMfgPartNumber As String = SwDataRow.GetStringValue(rowAfb, "MfgPartNumber", "", "")
            rowAfb("CloseOffPsi") = rowAfb("CloseOffPsiAfbx")
        Next

        ' Remove actuator with flat force down
        Dim removingPartNumber() As String
        ' Only rows joined to linkage UGSL1200 are checked, and the part number must equal one of
        ' the five listed strings exactly, so other TF parts on that linkage stay. Select returns
        ' a separate array, so removing rows from the table does not disturb this loop. Exit For
        ' stops comparing once a row is gone.
        Dim tf24() As DataRow = tblActuators.Select("Linkage = 'UGSL1200' AND MfgPartNumber LIKE 'TF%'")
        Dim removingCandidateRow As DataRow
        removingPartNumber = {"TF24 US", "TF24-S US", "TF120 US", "TF120-S US", "TFC120-S US"}
        For Each removingCandidateRow In tf24
            For Each strPartNumber As String In removingPartNumber
                If removingCandidateRow("MfgPartNumber").ToString = strPartNumber Then
                    tblActuators.Rows.Remove(removingCandidateRow)
                    Exit For
                End If
            Next
        Next

        ' Add a flag indicating that the row is an assembly. This is done
        ' since the list price of the assembly will be calculated from the 
        ' pricelist.
        tblActuators.Columns.Add("RetrofitAssembly", GetType(Double))
        ' Assembly rows are those whose Linkage is in the list from
        ' RetrofitLinkageAssemblies.GetInStatement, used as a DataTable.Select IN filter. The
        ' whole PriceList is loaded once and then searched in memory for each row.
        Dim assemblyRows As DataRow() = tblActuators.Select("Linkage IN (" & RetrofitLinkageAssemblies.GetInStatement() & ")")
        Dim tblPriceList As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT * FROM PriceList", errorMessage)

        For Each row As DataRow In assemblyRows
            row("RetrofitAssembly") = True

            ' Update the list price cell as an ugly way of updating the sort order
            ' of the version table.
            Dim assemblyPartNumber As String = SwDataRow.GetStringValue(row, "Linkage", "", "") & _
                    "+" & _
                    SwDataRow.GetStringValue(row, "MfgPartNumber", "", "")


            ' The assembly key joins linkage and actuator with a plus sign: linkage L1 and
            ' actuator A1 look up part number "L1+A1". The first match overwrites ListPrice. When
            ' there is no match, the row keeps the actuator price from the query.
            Dim versionRows As DataRow() = _
                tblPriceList.Select("MfgPartNumber = '" & _
                    SwDataRow.GetStringValue(row, "Linkage", "", "") & _
                    "+" & _
                    SwDataRow.GetStringValue(row, "MfgPartNumber", "", "") & _
                    "'")
            If versionRows.Length > 0 Then
                row("ListPrice") = versionRows(0)("ListPrice")
            End If
        Next


        ' The view wraps the changed table, so callers see the removed rows gone and the
        ' overwritten prices.
        Dim versionView As New DataView(tblActuators)

        Return versionView
    End Function

    Public Shared Function GetLinkages() As DataTable
        ' Lists every distinct linkage in ValveRetrofit, with no region or valve filter.
        Dim strLinkageSql As String = "SELECT Distinct Linkage FROM ValveRetrofit ORDER BY Linkage"
        Dim tblLinkageProducts As DataTable = Nothing
        ' On the Windows locale the read goes through GetDataTable with the table name Linkage;
        ' otherwise it uses ExecuteDataTable. The SQL is the same in both cases.
        If DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows Then
            tblLinkageProducts = DalvirixGlobals.Current.DalvirixConnection.GetDataTable("Linkage", strLinkageSql, "")
        Else
            Dim errorMessage As String = String.Empty
            tblLinkageProducts = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strLinkageSql, errorMessage)
        End If
        Return tblLinkageProducts
    End Function

    Public Shared Function GetActuatorsForLinkage(ByVal strLinkage As String) As DataTable
        Dim isWindows As Boolean = DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows

        ' Starts from one linkage instead of a valve selection, with the same prefix join, region,
        ' retrofit and tandem filters as LoadValveActuatorDetailRetrofit. Prices come from LEFT
        ' JOINs instead of dated subqueries. A part with no PriceList row still appears, with a
        ' null price. Every PriceList row for a part joins, with no ActiveDate cutoff, and
        ' DISTINCT merges only rows that are identical in all columns.
        Dim strSql As String = "SELECT DISTINCT vr.Linkage, Actuators.*, pl.ListPrice" & SwString.IIf(DalvirixGlobals.Current.PriceUnits = DalvirixCountry.Canada, "CAD", "US") & " As LinkageListPrice, pa.ListPrice" & SwString.IIf(DalvirixGlobals.Current.PriceUnits = DalvirixCountry.Canada, "CAD", "US") & " As ListPrice " & _
            "FROM ((ValveRetrofit vr INNER JOIN Actuators ON (ActuatorSeries LIKE 'NV%' AND Actuators.MfgPartNumber LIKE vr.ActuatorSeries + '[0-9]%' ) OR (ActuatorSeries NOT LIKE 'NV%' AND Actuators.MfgPartNumber LIKE vr.ActuatorSeries + '%' )) LEFT JOIN PriceList pl ON pl.MfgPartNumber = vr.Linkage)  LEFT JOIN PriceList pa ON pa.MfgPartNumber = Actuators.MfgPartNumber " & _
            " WHERE vr.Region = 1 " & _
            "AND vr.Linkage = " & SwString.StrSql(strLinkage) & " " & _
            "AND Actuators.Region = 1 AND Actuators.ActuatorValveRetrofit <> 0 AND (ActuatorQty <=1 OR (TandemMount <> 0))"

        Dim errorMessage As String = ""
        Dim tblActuators As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, errorMessage)
        ' Same handling as the other actuator loaders: an error box, then Nothing.
        If tblActuators Is Nothing Then
            DalvirixMessageBox.ShowError("Unable to load Actuators: " & errorMessage)
            Return Nothing
        End If

        Dim enums() As String = { _
            "ActuatorAuxSwitches", _
            "ActuatorSignal", _
            "ActuatorSignalRange", _
            "ActuatorConnection", _
            "ActuatorProductLine", _
            "ActuatorRunningTime", _
            "ActuatorDamperPreselect", _
            "ActuatorPowerSourceFlags", _
            "ActuatorPositionFeedback"}
        DalvirixTable.PopulateEnumerations(tblActuators, enums)

        'Add damper preselect description to NVF Series Up or Down
        Dim nvfRow() As DataRow = tblActuators.Select("MfgPartNumber LIKE 'NVF%'")
        Dim rowNvf As DataRow
        For Each rowNvf In nvfRow
            Dim strMfgPartNumber As String = SwDataRow.GetStringValue(rowNvf, "MfgPartNumber", "", "")
            If strMfgPartNumber.Contains("-E") Then
                rowNvf("ActuatorDamperPreselectText") = rowNvf("ActuatorDamperPreselectText").ToString & " Down"
            Else
                rowNvf("ActuatorDamperPreselectText") = rowNvf("ActuatorDamperPreselectText").ToString & " Up"
            End If
        Next

        ' Remove actuator with flat force down
        Dim removingPartNumber() As String
        ' For any strLinkage other than UGSL1200, this Select finds nothing and no rows are
        ' removed.
        Dim tf24() As DataRow = tblActuators.Select("Linkage = 'UGSL1200' AND MfgPartNumber LIKE 'TF%'")
        Dim removingCandidateRow As DataRow
        removingPartNumber = {"TF24 US", "TF24-S US", "TF120 US", "TF120-S US", "TFC120-S US"}
        For Each removingCandidateRow In tf24
            For Each strPartNumber As String In removingPartNumber
                If removingCandidateRow("MfgPartNumber").ToString = strPartNumber Then
                    tblActuators.Rows.Remove(removingCandidateRow)
                    Exit For
                End If
            Next
        Next

        ' Add a flag indicating that the row is an assembly. This is done
        ' since the list price of the assembly will be calculated from the 
        ' pricelist.
        tblActuators.Columns.Add("RetrofitAssembly", GetType(Double))
        ' Assembly pricing works as in LoadValveActuatorDetailRetrofit. The ListPrice from the
        ' join is overwritten by the PriceList entry keyed Linkage+MfgPartNumber when one exists.
        Dim assemblyRows As DataRow() = tblActuators.Select("Linkage IN (" & RetrofitLinkageAssemblies.GetInStatement() & ")")
        Dim tblPriceList As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT * FROM PriceList", errorMessage)

        For Each row As DataRow In assemblyRows
            row("RetrofitAssembly") = True

            ' Update the list price cell as an ugly way of updating the sort order
            ' of the version table.
            Dim assemblyPartNumber As String = SwDataRow.GetStringValue(row, "Linkage", "", "") & _
                    "+" & _
                    SwDataRow.GetStringValue(row, "MfgPartNumber", "", "")


            Dim versionRows As DataRow() = _
                tblPriceList.Select("MfgPartNumber = '" & _
                    SwDataRow.GetStringValue(row, "Linkage", "", "") & _
                    "+" & _
                    SwDataRow.GetStringValue(row, "MfgPartNumber", "", "") & _
                    "'")
            If versionRows.Length > 0 Then
                row("ListPrice") = versionRows(0)("ListPrice")
            End If
        Next

        ' Unlike the other actuator loaders, this returns the DataTable itself rather than a
        ' DataView.
        Return tblActuators
    End Function

End Class 'Retrofit Tables
