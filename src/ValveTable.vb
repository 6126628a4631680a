' Loads the valve bodies for the current region into a DataTable, reshapes them and serves them
' through two DataViews to grouping, sorting and per-valve lookup code. The constructor must run
' first. It queries the database and fills enumeration columns. It then turns every
' variable-rating row into one row per rating and adds a ValveVnomCoefficient column. Finally it
' wraps the table in ValveDataView and records the ranges held by the Min/Max properties.
' SetValveFilter and SetSorting change ValveDataView in place, so later GetDistinctValues,
' GetGroupKeys and GetValvesByGroup calls see the filtered, sorted set, while GetValveRow and the
' Get...ForValve helpers search the whole underlying table. GetValvesByGroup builds one row per
' group key and one column per rating/body-size pair; GetColumn creates each column's header text
' and "value|size" caption, which CompareHeaderTexts and CompareColumns read back to order them.
Imports System.Data
Imports Aldenor.Data
Imports Aldenor.Types

Public Class ValveTable

    Inherits DalvirixTable

    ''' <summary>
    ''' Raised only by SetApplicationFilter when the filter text actually changes; handlers receive
    ''' Nothing for both sender and e, so they must not dereference either.
    ''' </summary>
    Public Delegate Sub ValveApplicationDataViewChangedEventHandler(sender As Object, e As EventArgs)
    Public Event ValveApplicationDataViewChanged As ValveApplicationDataViewChangedEventHandler

    Public Property CurrentCv As Double

    ''' <summary>
    ''' Last filter string passed to SetValveFilter; it is kept so that a repeated identical filter
    ''' is not reapplied.
    ''' </summary>
    Public Property ValveFilter As String

    ''' <summary>
    ''' Last filter string passed to SetApplicationFilter; comparing against it decides whether the
    ''' application view is rebuilt and the event raised.
    ''' </summary>
    Public Property ApplicationFilter As String

    ''' <summary>
    ''' A view over the same table as ValveDataView but with its own RowFilter; it stays Nothing
    ''' until SetApplicationFilter first rebuilds it.
    ''' </summary>
    Public Property ValveApplicationDataView As DataView

    ''' <summary>
    ''' Main view over the loaded table, created at the end of the constructor. Its RowFilter and
    ''' Sort are set by SetValveFilter and SetSorting and shape every distinct or grouped table
    ''' built from it.
    ''' </summary>
    Public Property ValveDataView As DataView

    ''' <summary>
    ''' Smallest ValveVMaxPos1 among rows with positive ValveVMaxPos1 and ValveVNomPiqcv, rounded to
    ''' a whole number by the constructor; MaxVMaxPiqcv is the matching largest ValveVNomPiqcv.
    ''' </summary>
    Public Property MinVMaxPiqcv As Double

    Public Property MaxVMaxPiqcv As Double

    ''' <summary>
    ''' Minimum ValveV0 and maximum ValveVNomPi6wccv over rows with positive ValveVNomPi6wccv, both
    ''' kept to two decimals by the constructor.
    ''' </summary>
    Public Property MinV0Pi6wccv As Double

    Public Property MaxVNomPi6wccv As Double

    ''' <summary>
    ''' These three name lists are replaced with new empty lists on every GetValvesByGroup call and
    ''' then refilled from that call's columns.
    ''' </summary>
    Public Property listPiqcvColumns As List(Of String)

    Public Property listPiflvColumns As List(Of String)

    Public Property listPi6wccvColumns As List(Of String)

    '----------------------------------------------------------------------------------------------------
    ' Function: Class New Instance
    '----------------------------------------------------------------------------------------------------
    Public Sub New()
    End Sub

    ''' <summary>
    ''' On a query failure strError is set and the constructor returns at once, leaving
    ''' ValveDataView and the range properties unset, so callers must check strError before using
    ''' the instance.
    ''' </summary>
    Public Sub New(ByRef strError As String)

        Dim boolWindows As Boolean = DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows
        Dim region As DalvirixRegion = DalvirixGlobals.Current.Region
        ' ValveMaxTemp and ValveBodySize are selected a second time under Metric aliases, which
        ' gives the non-EU branch below separate columns to pass to PopulateEnumeration next to
        ' the originals.
        Dim strSQL As String = "SELECT ValveBodies.*, ValveBodies.ValveMaxTemp as ValveMaxTempMetric, ValveBodies.ValveBodySize as ValveBodySizeMetric " &
                               " FROM ValveBodies WHERE Region = " & region
        Dim table As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, "Valves",
            strError)

        If strError <> String.Empty Then
            Return
        End If

        Dim enumerationColumns As String() = {"ValveBodyStyle", "ValvePattern", "ValveConnection", "ValveBodyTrim",
                                              "ValveBodyRating", "ValveBodyRatingPs", "ValveBodyRatingPn",
                                              "ValveBodyRatingPnFlags", "ValveBodySize", "ValveMaxTemp",
                                              "ValveOperatingModeFlags", "ActuatorValveCloseOff"}
        PopulateEnumerations(table, enumerationColumns)

        ' EU rows have their datasheet and description values replaced in place by the parsed
        ' result; the other regions instead fill the metric size and temperature text columns.
        If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
            For Each r As DataRow In table.Rows
                r("ValveDatasheet") = ParseDatasheetColumn(SwDataRow.GetStringValue(r, "ValveDatasheet"))
                r("ValveDescription") = ParseDatasheetColumn(SwDataRow.GetStringValue(r, "ValveDescription"))
            Next
        Else
            PopulateEnumeration(table, "ValveBodySize", "ValveBodySizeMetric", "ValveBodySizeMetricText")
            PopulateEnumeration(table, "ValveMaxTemp", "ValveMaxTempMetric", "ValveMaxTempMetricText")
        End If

        ' Select returns a fixed array, so rows can be added to and removed from table inside the
        ' loop without disturbing the iteration, and the newly added copies are not visited again.
        Dim rows As DataRow() = table.Select("ValveBodyStyle = " & CInt(DalvirixGlobals.ValveBodyStyleCode.ControlCvVariable).ToString())

        If rows.Length > 0 Then
            Dim sourceRow As DataRow
            For Each sourceRow In rows
                With sourceRow
                    Dim strValveCVVariable As String = SwDataRow.GetStringValue(sourceRow, "ValveCvVariable")
                    If strValveCVVariable = String.Empty Then
                    Else
                        ' A value such as "1.6/2.5" yields two copies of the source row, with
                        ' ValveCvRating 1.6 and 2.5, that share every other column, including
                        ' MfgPartNumber.
                        Dim arrStrCvValues As String() = strValveCVVariable.Split("/"c)
                        For Each strCVValue As String In arrStrCvValues
                            Dim newRow As DataRow = table.NewRow()
                            Dim col As DataColumn
                            For Each col In table.Columns
                                newRow(col.ColumnName) = sourceRow(col.ColumnName)
                            Next
                            ' Each dot is replaced with the SwCulture decimal separator before
                            ' parsing, so a value written as "2.5" still parses where the
                            ' separator is a comma.
                            newRow("ValveCvRating") = SwDouble.Parse(strCVValue.Replace(".", Globalization.SwCulture.DecimalSeparator))
                            table.Rows.Add(newRow)
                        Next
                        ' The source row is dropped only when it was expanded; rows with an empty
                        ' ValveCvVariable stay as they are.
                        table.Rows.Remove(sourceRow)
                    End If
                End With

            Next
        End If

        'Add the ValveVnomCoefficient for each row. This value is used when calculating VNom
        table.Columns.Add("ValveVnomCoefficient", GetType(Double))
        ' Body style is compared through its integer text. For example, a Vb1Flanged row with
        ' ValveBodySize 104 gets 0.3, with size 110 gets 0.45; ControlStandard rows always get
        ' 0.45 and every other style gets 0.
        For Each nomRow As DataRow In table.Rows
            If nomRow("ValveBodyStyle").ToString() = CInt(DalvirixGlobals.ValveBodyStyleCode.Vb1Flanged).ToString() OrElse
                nomRow("ValveBodyStyle").ToString() = CInt(DalvirixGlobals.ValveBodyStyleCode.Vb1Threaded).ToString() Then
                ' Both bounds are inclusive: sizes 102 and 107 take the 0.3 coefficient.
                If CInt(nomRow("ValveBodySize")) <= 107 AndAlso CInt(nomRow("ValveBodySize")) >= 102 Then
                    nomRow("ValveVnomCoefficient") = 0.3
                Else
                    nomRow("ValveVnomCoefficient") = 0.45
                End If
            ElseIf (nomRow("ValveBodyStyle").ToString() = CInt(DalvirixGlobals.ValveBodyStyleCode.ControlStandard).ToString()) Then
                nomRow("ValveVnomCoefficient") = 0.45
            Else
                nomRow("ValveVnomCoefficient") = 0
            End If
        Next


        'Assign the ValveDataView
        ValveDataView = New DataView(table)

        Dim viewTemp As DataView
        Dim strFilter As String
        Dim dblMin As Double
        Dim dblMax As Double

        'Get min/max ValveVMaxPiqcv
        viewTemp = New DataView(table)
        ' Only rows with both values positive count, and sorting by ValveVMaxPos1 puts the
        ' smallest one first, which seeds dblMin.
        strFilter = "ValveVMaxPos1 > 0 and ValveVNomPiqcv > 0"
        viewTemp.RowFilter = strFilter
        viewTemp.Sort = "ValveVmaxPos1"
        ' dblMax is seeded from the first row's ValveVNomPiqcv and then raised by the loop; both
        ' running values are rounded to whole numbers at every step.
        dblMin = Math.Round(CDbl(viewTemp(0)("ValveVMaxPos1")), 0)
        dblMax = Math.Round(CDbl(viewTemp(0)("ValveVNomPiqcv")), 0)
        For Each drv As DataRowView In viewTemp
            Dim temp As Double
            temp = drv("ValveVMaxPos1")
            dblMin = Math.Round(Math.Min(temp, dblMin), 0)
            temp = drv("ValveVNomPiqcv")
            dblMax = Math.Round(Math.Max(temp, dblMax), 0)
        Next
        Me.MinVMaxPiqcv = dblMin
        Me.MaxVMaxPiqcv = dblMax

        'Get min/max ValveVNomPi6wccv
        viewTemp = New DataView(table)
        strFilter = "ValveVNomPi6wccv > 0"
        viewTemp.RowFilter = strFilter
        viewTemp.Sort = "ValveVNomPi6wccv"
        ' Sorted by ValveVNomPi6wccv, so the seed for dblMin is the ValveV0 of the row with the
        ' smallest nominal flow, not necessarily the smallest ValveV0.
        dblMin = Math.Round(CDbl(viewTemp(0)("ValveV0")), 2)
        dblMax = Math.Round(CDbl(viewTemp(0)("ValveVNomPi6wccv")), 2)
        For Each drv As DataRowView In viewTemp
            ' Rows whose ValveV1 is zero take no part in either the minimum or the maximum after
            ' seeding.
            If (CDbl(drv("ValveV1")) = 0) Then
                Continue For
            End If
            Dim temp As Double
            temp = drv("ValveV0")
            ' A zero minimum is replaced by the next nonzero ValveV0 without rounding. For
            ' example, with V0 values 0, 1.234, 0.5 the minimum goes 0, 1.234, then Round(Min(0.5,
            ' 1.234), 2) = 0.5.
            If (dblMin = 0 And temp <> 0) Then
                dblMin = temp
            ElseIf (dblMin <> 0) Then
                dblMin = Math.Round(Math.Min(temp, dblMin), 2)
            End If

            temp = drv("ValveVNomPi6wccv")
            dblMax = Math.Round(Math.Max(temp, dblMax), 2)
        Next
        Me.MinV0Pi6wccv = dblMin
        Me.MaxVNomPi6wccv = dblMax
    End Sub

    Public Sub SetSorting(strSort As String)
        ' Sorting the shared view also fixes the row order of later ToTable results, such as the
        ' distinct tables and the copy made in GetValvesByGroup.
        Me.ValveDataView.Sort = strSort
    End Sub

    ''' <summary>
    ''' Returns True only when the filter changed and the view was rebuilt; False means the stored
    ''' filter equals strFilter and nothing was done.
    ''' </summary>
    Public Function SetApplicationFilter(ByVal strFilter As String) As Boolean
        ' VB string equality treats Nothing and an empty string as equal, so passing an empty
        ' filter before any other filter returns False and leaves ValveApplicationDataView as
        ' Nothing.
        If Me.ApplicationFilter = strFilter Then Return False
        Me.ApplicationFilter = strFilter
        ' Built over the underlying table rather than over ValveDataView, so ValveFilter does not
        ' restrict this view; only strFilter does.
        Me.ValveApplicationDataView = New DataView(Me.ValveDataView.Table)
        Me.ValveApplicationDataView.RowFilter = strFilter
        RaiseEvent ValveApplicationDataViewChanged(Nothing, Nothing)
        Return True
    End Function

    ''' <summary>
    ''' Changing the shared view's RowFilter narrows everything derived from ValveDataView, but not
    ''' GetValveRow, which selects from the underlying table.
    ''' </summary>
    Public Sub SetValveFilter(ByVal strFilter As String)
        If Me.ValveFilter = strFilter Then Return
        Me.ValveFilter = strFilter
        Me.ValveDataView.RowFilter = strFilter
    End Sub

    Public Function GetDistinctValues(ByVal strColumnName As String) As DataTable
        Return GetDistinctValues(New String() {strColumnName})
    End Function

    Public Function GetDistinctValues(ByVal strColumnNames As String()) As DataTable
        ' ToTable with distinct True keeps one row per unique combination of the named columns,
        ' taken from the currently filtered and sorted view.
        Return Me.ValveDataView.ToTable(True, strColumnNames)
    End Function

    Public Function GetGroupKeys() As DataTable
        ' One row per distinct combination of group key and these text columns; GetValvesByGroup
        ' uses these rows as its result rows.
        Dim strColumnNames As String() = {"ValveGroupKey", "ValveBodyStyleText", "ValveBodyRatingPsText", "ValveBodyRatingPnText", "ValveMaxTempText", "ValveBodyTrimText", "ValvePatternText"}
        Return GetDistinctValues(strColumnNames)
    End Function

    ''' <summary>
    ''' Returns the group-key table with one extra column per rating/body-size pair; each cell holds
    ''' the comma-separated MfgPartNumbers of the group's valves that fall into that column.
    ''' </summary>
    Public Function GetValvesByGroup(intRegion As DalvirixRegion, boolIncludeBodySize As Boolean,
                                     boolIsPressureIndependent As Boolean, strValveBodySizeProperty As String,
                                     boolControlValveSelected As Boolean) As DataTable

        DalvirixGlobals.WriteLine("Get Group Keys", 3)
        Dim table As DataTable = Me.GetGroupKeys()

        Dim listColumnNames As New List(Of String)
        ' The first two names in this list also drive the sort and the zero-rating skip below, so
        ' their order matters: ValveCvRating then ValveCvRatingControl, or ValveFlow then
        ' ValveVNomPiqcv.
        If Not boolIsPressureIndependent Then
            'Pressure dependent calculation
            listColumnNames.Add("ValveCvRating")
            listColumnNames.Add("ValveCvRatingControl")
            listColumnNames.Add("ValvePressureIndependent")
        Else
            'Pressuer independent calculation
            listColumnNames.Add("ValveFlow")
            listColumnNames.Add("ValveVNomPiqcv")
            listColumnNames.Add("ValvePiflvExtended")
            listColumnNames.Add("ValveVMaxPos1")
            listColumnNames.Add("ValveVMaxPos2")
            listColumnNames.Add("ValveVMaxPos3")
            listColumnNames.Add("ValveVNomPi6wccv")
            listColumnNames.Add("ValveV0")
            listColumnNames.Add("ValveV1")
            listColumnNames.Add("ValveVmaxLowN")
        End If
        listColumnNames.Add("ValveBodyStyle")
        listColumnNames.Add("ValveBodySizeText")
        listColumnNames.Add("ValveBodySize")

        DalvirixGlobals.WriteLine("Get Distinct Values", 3)
        ' Distinct combinations of these rating, size and style columns from the filtered view;
        ' each becomes a candidate result column.
        Dim valveTableElgible As DataTable = GetDistinctValues(listColumnNames.ToArray())
        Dim valveViewEligible As New DataView(valveTableElgible)

        ' The override writes only to the distinct copy, so the source table keeps its original
        ' ValveCvRating values.
        If boolControlValveSelected Then
            For Each drv As DataRowView In valveViewEligible
                'If a CV Control value is displayed (calculation is PI compliant), set the CV Rating = CV Control.
                If Not drv("ValveCvRatingControl").ToString() = String.Empty Then
                    If Not CDbl(drv("ValveCvRatingControl")) = 0 Then
                        drv("ValveCvRating") = CDbl(drv("ValveCvRatingControl"))
                    End If
                End If
            Next
        End If

        ' Sorting by the rating or flow value first and body size second sets the order in which
        ' new columns are appended to the result table.
        valveViewEligible.Sort = listColumnNames(0) & " ASC, ValveBodySize"

        'Loop through each group and add the column headers and add the models in the columns
        DalvirixGlobals.WriteLine("Set Columns", 3)

        listPiqcvColumns = New List(Of String)
        listPiflvColumns = New List(Of String)
        listPi6wccvColumns = New List(Of String)
        ' First pass: creates the result columns. Duplicate header names are skipped, so rows that
        ' format to the same text share one column.
        For Each drv As DataRowView In valveViewEligible

            Dim valveColumn As DataColumn = GetColumn(drv.Row, boolIsPressureIndependent, intRegion,
                                                      strValveBodySizeProperty, boolControlValveSelected)

            If Not table.Columns.Contains(valveColumn.ColumnName) Then
                table.Columns.Add(valveColumn)
            End If

            ' Names go into the style-specific lists for every matching eligible row, whether or
            ' not the column was new, so a list can hold the same name more than once.
            If DalvirixGlobals.Current.PiqcvSelected Then
                If CInt(drv("ValveBodyStyle")) = DalvirixGlobals.ValveBodyStyleCode.ControlPiqcvWcv Then
                    listPiqcvColumns.Add(valveColumn.ColumnName)
                End If
            End If
            If DalvirixGlobals.Current.PiflvSelected Then
                If CInt(drv("ValveBodyStyle")) = DalvirixGlobals.ValveBodyStyleCode.ValveEnergyPifvl Then
                    listPiflvColumns.Add(valveColumn.ColumnName)
                End If
            End If
            If DalvirixGlobals.Current.Pi6wccvSelected Then
                If CInt(drv("ValveBodyStyle")) = DalvirixGlobals.ValveBodyStyleCode.ControlWcv Then
                    listPi6wccvColumns.Add(valveColumn.ColumnName)
                End If
            End If

        Next

        ' A copy of the filtered view, so valves hidden by ValveFilter never appear in any cell.
        Dim tableAllValves As DataTable = Me.ValveDataView.ToTable()

        'Loop through eac groups and addd the models
        DalvirixGlobals.WriteLine("Loop Through All Groups: " & table.Rows.Count.ToString(), 3)
        For Each groupRow As DataRow In table.Rows
            Dim strGroupKey As String = SwDataRow.GetStringValue(groupRow, "ValveGroupKey")
            ' Single quotes in the key are doubled so the Select expression stays a valid string
            ' literal.
            Dim rowsForGroupKey As DataRow() = tableAllValves.Select("ValveGroupKey = '" & Replace(strGroupKey, "'", "''") & "'")
            For Each valveRow As DataRow In rowsForGroupKey
                ' A valve whose first two listed values are both zero, for example ValveCvRating 0
                ' and ValveCvRatingControl 0, is left out of every cell.
                If SwDataRow.GetDoubleValue(valveRow, listColumnNames(0), 0) = 0 AndAlso SwDataRow.GetDoubleValue(
                        valveRow, listColumnNames(1), 0) = 0 Then
                    'Valve cannot be used for control or energy balancing
                    'Do not add to list
                    Continue For
                End If

                ' Second pass: this column name must match one created in the first pass, since
                ' the cell is written by name; both passes call GetColumn with the same arguments.
                Dim valveColumn As DataColumn = GetColumn(valveRow, boolIsPressureIndependent, intRegion,
                                                          strValveBodySizeProperty, boolControlValveSelected)

                ' The first valve fills an empty cell; later ones are appended, giving for example
                ' "A,B" for two valves sharing a group and column.
                Dim strValve As String = SwDataRow.GetStringValue(groupRow, valveColumn.ColumnName)
                If strValve <> String.Empty Then
                    strValve = strValve & "," & SwDataRow.GetStringValue(valveRow, "MfgPartNumber")
                Else
                    strValve = SwDataRow.GetStringValue(valveRow, "MfgPartNumber")
                End If
                groupRow(valveColumn.ColumnName) = strValve

            Next
        Next

        Return table
    End Function

    ''' <summary>
    ''' The column name is the display header: the value text, an optional low-noise line, then the
    ''' body-size line. The Caption holds "value|size" in raw form for CompareColumns.
    ''' </summary>
    Public Function GetColumn(ByVal valveRow As DataRow, ByVal boolPressureIndependent As Boolean,
                              ByVal intRegion As DalvirixRegion, ByVal strValveBodySizeProperty As String,
                              ByVal boolControlValveSelected As Boolean) As DataColumn
        Dim column As New DataColumn

        Dim strColumnText As String = String.Empty
        Dim strSortProperty As String = String.Empty

        'Add Sort property
        '-----------------
        If boolPressureIndependent Then
            'Pressure independent
            strSortProperty = "ValveFlow"
        Else
            'Pressure Dependent
            Dim valveBodyStyle As Integer = 0
            Dim valveBodyRatingPs As Integer = 0
            ' Rows from tables without ValveBodyStyle fall back to ValveCvRating for the header
            ' value.
            If valveRow.Table.Columns.Contains("ValveBodyStyle") Then
                valveBodyStyle = CInt(valveRow("ValveBodyStyle"))
                ' Only ControlSeries6400 bodies show ValveCvRatingControl, and only when a control
                ' valve is selected.
                If valveBodyStyle = DalvirixGlobals.ValveBodyStyleCode.ControlSeries6400 Then
                    'Control Valve selected: Check for Control Kvs value
                    If boolControlValveSelected Then
                        strSortProperty = "ValveCvRatingControl"
                    Else
                        strSortProperty = "ValveCvRating"
                    End If
                Else
                    strSortProperty = "ValveCvRating"
                End If
            Else
                strSortProperty = "ValveCvRating"
            End If
        End If

        'Add Text Properties
        '-------------------
        strColumnText = GetGroupHeaderText(strSortProperty, valveRow, intRegion)

        ' The low-noise flow line is added only when Pi6wccv is selected and exactly one valve is
        ' selected.
        If DalvirixGlobals.Current.Pi6wccvSelected AndAlso DalvirixGlobals.Current.NumberOfSelectedValves = 1 Then
            strColumnText += GetGroupHeaderText("ValveVmaxLowN", valveRow, intRegion)
        End If

        ' For example, "Kvs=2.5 m3/h" followed by a new line and "DN = 15" for an EU row; the size
        ' text always begins with a line break.
        column.ColumnName = strColumnText & GetGroupHeaderText(strValveBodySizeProperty & "Text", valveRow, intRegion)

        ' The caption never uses ValveCvRatingControl: it always reads ValveCvRating or ValveFlow,
        ' even when the header shows the control value.
        If boolPressureIndependent Then
            strSortProperty = "ValveFlow"
        Else
            strSortProperty = "ValveCvRating"
        End If
        ' The second part is the raw size property, not its Text column, so CompareColumns can
        ' parse it as an integer.
        column.Caption = SwDataRow.GetStringValue(valveRow, strSortProperty) & "|" & SwDataRow.GetStringValue(
                valveRow, strValveBodySizeProperty)

        Return column

    End Function

    ''' <summary>
    ''' Formats one header fragment for strColumnName, converting units where the column's stored
    ''' unit differs from the display unit. Cv values are read as M3h, ValveFlow as LPS,
    ''' ValveVNomPiqcv and ValveVmaxLowN as KGPS, and ValveVNomPi6wccv as USGPM.
    ''' </summary>
    Private Function GetGroupHeaderText(strColumnName As String, row As DataRow,
                                        intRegion As DalvirixRegion) As String

        Dim strResult As String = String.Empty
        Select Case strColumnName
            Case "ValveCvRating", "ValveCvRating60", "ValveCvRatingControl"
                ' The prefix is the Cv/Kv units text plus "s" in the EU region, followed by "="
                ' with no spaces, which GetValueFromHeaderText relies on to find the value.
                strResult += DalvirixGlobals.Current.CvKvsUnitsText & Aldenor.Types.SwString.IIf(
                    intRegion = DalvirixRegion.EU, "s", "") & "="
                Dim dblCvKvs As Double = SwDataRow.GetDoubleValue(row, strColumnName, 0)
                ' Converted to the current flow units only when Kvs shares the flow units;
                ' otherwise the value stays in M3h and the m3/h label is shown.
                If DalvirixGlobals.Current.Units.KvsSameAsFlowUnits Then
                    dblCvKvs = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblCvKvs,
                                                                           DalvirixGlobals.FlowUnitsCode.M3h,
                                                                           DalvirixGlobals.Current.GetFlowUnits())
                End If

                Dim strFormat As String = String.Empty
                ' Fewer decimals as the value grows: 12.345 shows as "12.35", 1234.56 as "1234.6",
                ' and 250000 as "250000".
                If dblCvKvs < 100 Then
                    strFormat = "0.##"
                ElseIf dblCvKvs < 100000 Then
                    strFormat = "0.#"
                Else
                    strFormat = "F0"
                End If
                If DalvirixGlobals.Current.Units.KvsSameAsFlowUnits Then
                    strResult += dblCvKvs.ToString(strFormat) & " " & DalvirixGlobals.Current.FlowUnitsText(
                        ValveApplicationMode.Water)
                Else
                    strResult += dblCvKvs.ToString(strFormat) & " " &
                                 DalvirixTextTranslations.GetText("lblFlowUnitsM3h")
                End If
            ' The leading line break keeps the body size on the header's last line, which
            ' GetBodySizeFromHeaderText reads for AP; the "DN = " marker it splits on for other
            ' regions is added only when the current region is EU.
            Case "ValveBodySizeText", "ValveBodySizeMetricText"
                strResult += vbCrLf
                If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
                    strResult += "DN = "
                End If
                strResult += SwDataRow.GetStringValue(row, strColumnName)
            ' Stored in LPS; shown in the current flow units or in M3h, with at most two decimals.
            Case "ValveFlow"
                Dim dblFlow As Double = SwDataRow.GetDoubleValue(row, strColumnName, 0)
                If DalvirixGlobals.Current.Units.KvsSameAsFlowUnits Then
                    Dim dblDisplayFlow As Double = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow,
                                                                                               DalvirixGlobals.FlowUnitsCode.LPS,
                                                                                               DalvirixGlobals.Current.
                                                                                                   GetFlowUnits())
                    strResult = DalvirixTextTranslations.GetText("lblFlow") & " = " & dblDisplayFlow.ToString("0.##") &
                                " " & DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.PressureIndependent)
                Else
                    Dim dblFlowLps As Double = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow,
                                                                                           DalvirixGlobals.FlowUnitsCode.
                                                                                               LPS,
                                                                                           DalvirixGlobals.FlowUnitsCode.
                                                                                               M3h)
                    strResult = DalvirixTextTranslations.GetText("lblFlow") & " = " & dblFlowLps.ToString("0.##") &
                                " " & DalvirixTextTranslations.GetText("lblFlowUnitsM3h")
                End If

            ' Stored in KGPS; shown with up to three decimals in display units or two in M3h.
            Case "ValveVNomPiqcv"
                Dim dblFlow As Double = SwDataRow.GetDoubleValue(row, strColumnName, 0)
                If DalvirixGlobals.Current.Units.KvsSameAsFlowUnits Then
                    Dim dblDisplayFlow As Double = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow,
                                                                                               DalvirixGlobals.FlowUnitsCode.
                                                                                                   KGPS,
                                                                                               DalvirixGlobals.Current.
                                                                                                   GetFlowUnits())
                    strResult = DalvirixTextTranslations.GetText("lblFlow") & " = " & dblDisplayFlow.ToString("0.###") &
                                " " & DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.PressureIndependent)
                Else
                    Dim dblFlowMh As Double = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow,
                                                                                           DalvirixGlobals.FlowUnitsCode.
                                                                                               KGPS,
                                                                                           DalvirixGlobals.FlowUnitsCode.
                                                                                               M3h)
                    strResult = DalvirixTextTranslations.GetText("lblFlow") & " = " & dblFlowMh.ToString("0.##") & " " &
                                DalvirixTextTranslations.GetText("lblFlowUnitsM3h")
                End If

            ' Stored in USGPM; formatted like ValveVNomPiqcv.
            Case "ValveVNomPi6wccv"
                Dim dblFlow As Double = SwDataRow.GetDoubleValue(row, strColumnName, 0)
                If DalvirixGlobals.Current.Units.KvsSameAsFlowUnits Then
                    Dim dblDisplayFlow As Double = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow,
                                                                                               DalvirixGlobals.FlowUnitsCode.
                                                                                                   USGPM,
                                                                                               DalvirixGlobals.Current.
                                                                                                   GetFlowUnits())
                    strResult = DalvirixTextTranslations.GetText("lblFlow") & " = " & dblDisplayFlow.ToString("0.###") &
                                " " & DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.PressureIndependent)
                Else
                    Dim dblFlowMh As Double = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow,
                                                                                           DalvirixGlobals.FlowUnitsCode.
                                                                                               USGPM,
                                                                                           DalvirixGlobals.FlowUnitsCode.
                                                                                               M3h)
                    strResult = DalvirixTextTranslations.GetText("lblFlow") & " = " & dblFlowMh.ToString("0.##") & " " &
                                DalvirixTextTranslations.GetText("lblFlowUnitsM3h")
                End If

            ' Goes on its own line and is converted from KGPS to USGPM, then rounded to a whole
            ' number.
            Case "ValveVmaxLowN"
                strResult += vbCrLf
                strResult += DalvirixTextTranslations.GetText("lblFlowLowNoise") & " = "
                Dim dblFlow As Double = SwDataRow.GetDoubleValue(row, strColumnName, 0)
                Dim dblDisplayFlow As Double = Math.Round(
                    DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblFlow, DalvirixGlobals.FlowUnitsCode.KGPS,
                                                                DalvirixGlobals.FlowUnitsCode.USGPM), 0)
                ' Concatenating a Double converts it with the current culture's formatting.
                strResult += dblDisplayFlow & " "
                strResult += DalvirixTextTranslations.GetText("lblFlowUnitsLm")
            ' Any other column is shown as its stored text.
            Case Else
                strResult += SwDataRow.GetStringValue(row, strColumnName)
        End Select

        Return strResult

    End Function

    ''' <summary>
    ''' Reads back the number written by GetGroupHeaderText: the text between the first "=" and the
    ''' first line break, cut at its first space and parsed, or 0 if parsing fails.
    ''' </summary>
    Public Function GetValueFromHeaderText(ByVal strHeaderText As String) As Double
        Dim strValue As String = SwString.StrFindInsideDelimiters(strHeaderText, "=", vbCrLf)
        strValue = SwString.StrLeftBeforeString(strValue, " ", strValue)
        Dim dblValue As Double = 0
        Double.TryParse(strValue, dblValue)
        ' Undoes the display conversion so that values compare in internal units.
        If DalvirixGlobals.Current.Units.KvsSameAsFlowUnits Then
            dblValue = DalvirixGlobals.Current.Units.FlowWater.ConvertDisplayToInternal(dblValue)
        End If

        Return dblValue
    End Function

    ''' <summary>
    ''' Recovers the integer body size from a header by mapping its size text back through the
    ''' lookup table named by the current size property.
    ''' </summary>
    Public Function GetBodySizeFromHeaderText(ByVal strHeaderText As String, ByVal intRegion As DalvirixRegion) As Integer
        Dim strValue As String = String.Empty
        ' For AP the size is taken from the last line of the header.
        If intRegion = DalvirixRegion.AP Then
            ' The body size is the last line of the header.
            Dim arrStrLines As String() = strHeaderText.Split({vbCrLf}, StringSplitOptions.None)
            strValue = arrStrLines(arrStrLines.Length - 1).Trim()
        Else
            ' Other regions take the text after the first "DN =" marker.
            strValue = strHeaderText.Split({"DN ="}, StringSplitOptions.None)(1).Trim()
        End If
        Dim lookupTable As Data.LookUpTable = Data.LookUpTableDictionary.FindLookUpTable(
            DalvirixGlobals.Current.Units.Size.GetSizePropertyName())
        Return lookupTable.GetValue(strValue, intRegion)
    End Function

    ''' <summary>
    ''' Orders columns by their "value|size" captions: first by value, then by size. For example,
    ''' "2.5|104" sorts after "2.5|102" and before "4|100".
    ''' </summary>
    Public Function CompareColumns(ByVal strX As String, ByVal strY As String, intRegion As DalvirixRegion) As Integer

        'Check if the columns are equal
        If strX.Equals(strY) Then
            Return 0
        End If

        'Compare Colums
        Dim split1() As String = strX.Split("|"c)
        Dim split2() As String = strY.Split("|"c)

        Dim Cv As Double = SwDouble.Parse(split1(0))
        Dim Cv2 As Double = SwDouble.Parse(split2(0))

        Dim result As Integer = Cv.CompareTo(Cv2)
        If result <> 0 Then
            Return result
        End If

        Dim intSize As Integer = SwInteger.Parse(split1(1))
        Dim intSize2 As Integer = SwInteger.Parse(split2(1))
        Return intSize.CompareTo(intSize2)

    End Function

    ''' <summary>
    ''' Gives the same ordering as CompareColumns but works from header texts, parsing the value and
    ''' the body size back out of them.
    ''' </summary>
    Public Function CompareHeaderTexts(ByVal strX As String, ByVal strY As String, ByVal intRegion As DalvirixRegion) _
        As Integer
        If strX.Equals(strY) Then Return 0
        Dim Cv As Double = GetValueFromHeaderText(strX)
        Dim Cv2 As Double = GetValueFromHeaderText(strY)
        Dim result As Integer = Cv.CompareTo(Cv2)
        If result <> 0 Then Return result
        Dim intSize As Integer = GetBodySizeFromHeaderText(strX, intRegion)
        Dim intSize2 As Integer = GetBodySizeFromHeaderText(strY, intRegion)
        result = intSize.CompareTo(intSize2)
        Return result
    End Function

    ''' <summary>
    ''' Multiple rows can share a part number after variable ratings are split; dblValveCv picks
    ''' among them, and Nothing is returned when no row matches.
    ''' </summary>
    Public Function GetValveRow(ByVal strValveMfgPartNumber As String, Optional ByVal dblValveCv As Double = 0) _
        As DataRow
        ' Searches the whole table, so a valve hidden by ValveFilter is still found.
        Dim rows As DataRow() = ValveDataView.Table.Select("MfgPartNumber = '" & Replace(strValveMfgPartNumber, "'", "''") & "'")
        Dim row As DataRow = Nothing

        If rows.Length > 0 Then
            ' With a single match, or no rating given (0), the first match is returned.
            If rows.Length = 1 OrElse dblValveCv = 0 Then
                row = rows(0)
            Else
                For Each possibleRow As DataRow In rows
                    ' Needs an exact Double match. For example, for a part split into ratings 1.6
                    ' and 2.5, passing 2.5 returns the second row; passing 2.4 falls back to the
                    ' first.
                    If dblValveCv = SwDataRow.GetDoubleValue(possibleRow, "ValveCvRating") Then
                        row = possibleRow
                        Exit For
                    End If
                Next
                If row Is Nothing Then
                    row = rows(0)
                End If
            End If
        End If

        Return row
    End Function

    ''' <summary>
    ''' Every Get...ForValve helper returns the empty or zero default both for an empty part number
    ''' and for a part number that matches no row.
    ''' </summary>
    Public Function GetDataSheetForValve(ByVal strValveMfgPartNumber As String) As String
        If strValveMfgPartNumber = String.Empty Then Return String.Empty

        Dim row As DataRow = GetValveRow(strValveMfgPartNumber)

        If row Is Nothing Then Return String.Empty
        Return SwDataRow.GetStringValue(row, "ValveDataSheet")

    End Function

    Public Function GetValveBodyStyleForValve(ByVal strValveMfgPartNumber As String) As String
        If strValveMfgPartNumber = String.Empty Then Return String.Empty

        Dim row As DataRow = GetValveRow(strValveMfgPartNumber)

        If row Is Nothing Then Return String.Empty
        Return SwDataRow.GetStringValue(row, "ValveBodyStyle")

    End Function

    Public Function GetMinDpvForValve(ByVal strValveMfgPartNumber As String) As Double
        If strValveMfgPartNumber = String.Empty Then Return 0

        Dim row As DataRow = GetValveRow(strValveMfgPartNumber)

        If row Is Nothing Then Return 0
        Return SwDataRow.GetDoubleValue(row, "ValveDifferentialPressureMin", 0, 0)

    End Function

    Public Function GetMaxDpvForValve(ByVal strValveMfgPartNumber As String) As Double
        If strValveMfgPartNumber = String.Empty Then Return 0

        Dim row As DataRow = GetValveRow(strValveMfgPartNumber)

        If row Is Nothing Then Return 0
        Return SwDataRow.GetDoubleValue(row, "ValveDifferentialPressureMax", 0, 0)

    End Function

    Public Function GetKvsTheoreticalForValve(ByVal strValveMfgPartNumber As String) As Double
        If strValveMfgPartNumber = String.Empty Then Return 0

        Dim row As DataRow = GetValveRow(strValveMfgPartNumber)

        If row Is Nothing Then
            Return 0
        End If

        Return SwDataRow.GetDoubleValue(row, "ValveKvsTheoretical", 0, 0)
    End Function

    Public Function GetDoubleValueForValve(ByVal strValveMfgPartNumber As String,
                                           ByVal strProperty As String) As Double
        If strValveMfgPartNumber = String.Empty Then Return 0

        Dim row As DataRow = GetValveRow(strValveMfgPartNumber)

        If row Is Nothing Then Return 0
        Return SwDataRow.GetDoubleValue(row, strProperty, 0, 0)
    End Function

    Public Function GetStringValueForValve(ByVal strValveMfgPartNumber As String,
                                           ByVal strProperty As String) As String
        If strValveMfgPartNumber = String.Empty Then Return String.Empty

        Dim row As DataRow = GetValveRow(strValveMfgPartNumber)

        If row Is Nothing Then Return String.Empty
        Return SwDataRow.GetStringValue(row, strProperty)
    End Function

    Public Function GetIntegerValueForValve(ByVal strValveMfgPartNumber As String,
                                            ByVal strProperty As String) As Integer
        If strValveMfgPartNumber = String.Empty Then Return 0

        Dim row As DataRow = GetValveRow(strValveMfgPartNumber)

        If row Is Nothing Then Return 0
        Return SwDataRow.GetIntegerValue(row, strProperty, 0, 0)
    End Function

End Class
