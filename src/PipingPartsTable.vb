' Loads three lookup tables from the database as DataViews: valve body part numbers filtered by
' pattern and style, all piping parts with their current list price, and venturi flow ranges. Each
' shared function builds a SQL string and runs it through the global connection's
' ExecuteDataTable. A null table is treated as failure: the function shows an error box and
' returns Nothing, so callers must check for Nothing.
Option Strict On
Public Class PipingPartsTable
    Inherits DalvirixTable

    ''' <summary>
    ''' Load all part numbers for valve bodies for the given pattern and style from the database
    ''' </summary>
    ''' <param name="patternOperator">The comparison operator used for the valve body pattern</param>
    ''' <param name="selectedValvePattern">The selected valve body pattern</param>
    ''' <param name="selectedValveBodyStyle">The selected valve body style</param>
    Public Shared Function LoadMfgPartNumbers(patternOperator As String, selectedValvePattern As Integer, selectedValveBodyStyle As Integer) As DataView

        Dim errMsg As String = String.Empty
        ' A Nothing operator becomes an empty string, and surrounding spaces are trimmed before
        ' validation.
        Dim strOperator As String = If(patternOperator, String.Empty).Trim()
        ' The operator is concatenated straight into the SQL, so only these six comparisons are
        ' accepted; anything else shows an error and returns Nothing without querying.
        If (Array.IndexOf(New String() {"=", "<>", "<", ">", "<=", ">="}, strOperator) < 0) Then
            DalvirixMessageBox.ShowError("Unable to load part number values: invalid pattern operator")
            Return Nothing
        End If

        ' No space is needed after the operator; for example, "<=" with pattern 3 gives
        ' "(ValvePattern <=3)". Only bodies of size 6 or less with connection 1 are returned, and
        ' two specific part numbers are excluded.
        Dim sSql As String = "SELECT MfgPartNumber, ValveBodySize, ValvePattern, ValveBodyStyle FROM ValveBodies" _
                    & " WHERE (ValveBodySize <= 6) AND (ValvePattern " & strOperator & selectedValvePattern & ")" _
                    & " AND (ValveBodyStyle = " & selectedValveBodyStyle & ")" _
                    & " AND (ValveConnection = 1)" _
                    & " AND (MfgPartNumber <> 'P6250S-127' AND MfgPartNumber <> 'P6300S-180')" _
                    & " ORDER BY MfgPartNumber"

        Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(sSql, "PipingParts", errMsg)

        If (dt Is Nothing) Then
            ' errMsg is passed to the query call and shown after the fixed text.
            DalvirixMessageBox.ShowError("Unable to load part number values: " & errMsg)
            Return Nothing
        End If

        Return dt.DefaultView
    End Function

    Public Shared Function LoadPipingParts() As DataView

        Dim errMsg As String = String.Empty

        ' The flag is passed to StrSqlDate along with the current time when the price date literal
        ' is built.
        Dim boolWindowsLocale As Boolean = (DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows)

        ' ListPrice is the newest PriceList entry whose ActiveDate is not after now; a part with
        ' no such entry gets NULL.
        Dim sSql As String = "SELECT " _
                & "Region, " _
                & "PartType, Nomenclature, PartNumber, " _
                & "Description, DalvirixDescription, " _
                & "Standard, " _
                & "BodySize, BodyType, " _
                & "TailSize, TailType, PtPort, " _
                & "PipeSize, PipeLength, PipeType, " _
                & "(SELECT TOP 1 ListPrice FROM PriceList WHERE PriceList.MfgPartNumber = PipingParts.PartNumber AND PriceList.ActiveDate <= " & DalvirixTable.StrSqlDate(DateTime.Now, boolWindowsLocale) & " ORDER BY PriceList.ActiveDate DESC) As ListPrice, " _
                & "Venturi, Extension " _
                & "FROM PipingParts"

        Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(sSql, "PipingPartsDataTable", errMsg)

        If (dt Is Nothing) Then
            DalvirixMessageBox.ShowError("Unable to load piping parts values: " & errMsg)
            Return Nothing
        End If

        Return dt.DefaultView
    End Function

    Public Shared Function LoadVenturiData() As DataView

        Dim errMsg As String = String.Empty
        ' Every row of the flow table is read, unfiltered.
        Dim sSql As String = "SELECT ValveMfgPartNumber, PipeSize, MbvSize, Venturi, GpmMin, GpmMax" _
                       & " FROM PipingPartsMbvFlow"

        Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(sSql, "VenturiDataTable", errMsg)

        If (dt Is Nothing) Then
            DalvirixMessageBox.ShowError("Unable to load venturi values: " & errMsg)
            Return Nothing
        End If

        Return dt.DefaultView
    End Function

End Class
