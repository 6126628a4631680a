' Reads every row of the Enumerations table, groups the rows by PropertyName into LookUpTables,
' and publishes them as a shared dictionary keyed by lower-cased name. LoadLookUpTables must run
' before FindLookUpTable, which reads that shared dictionary, and Reset clears it. The region
' overload returns a copy filtered through FilterByRegion.
Imports System.Data
Imports System.Data.Common
Imports Aldenor.Data
Imports Aldenor.Dalvirix.Data

Namespace Data
Public Class LookUpTableDictionary
    Inherits Dictionary(Of String, LookUpTable)

    Public Shared Property LookUpTables() As LookUpTableDictionary

    Public Shared Sub LoadLookUpTables(ByVal connDest As SwDbConnection)
        Dim strSQL As String = "SELECT * FROM Enumerations ORDER BY PropertyName, Value"
        Dim strError As String = String.Empty
        Dim dt As DataTable
        dt = connDest.ExecuteDataTable(strSQL, "Enumerations", strError)
        ' A failed query returns early and leaves any previously loaded dictionary in place.
        If dt Is Nothing Then Return

        ' Get just the distinct Table Names
        strSQL = "SELECT DISTINCT PropertyName FROM Enumerations"
        Dim dtTableNames As DataTable
        dtTableNames = connDest.ExecuteDataTable(strSQL, "PropertyNames", strError)
        If dtTableNames Is Nothing Then Return

        Dim ltDict As New LookUpTableDictionary

        DalvirixGlobals.WriteLine("DataTable Rows: " & dtTableNames.Rows.Count.ToString, 2)
        For Each drTableName As DataRow In dtTableNames.Rows
            Dim strTableName As String = SwDataRow.GetStringValue(drTableName, "PropertyName", "", "")
            ' An empty name ends the whole load without publishing anything, not just this row.
            If strTableName = String.Empty Then Return

            ' Quotes are doubled so that a name such as A'B becomes 'A''B' and still forms a valid
            ' filter expression.
            Dim ar() As DataRow = dt.Select("PropertyName='" & strTableName.Replace("'", "''") & "'")
            If ar.Length = 0 Then Continue For

            DalvirixGlobals.WriteLine("Loading Table: " & strTableName & "; Rows: " & ar.Length.ToString, 2)
            Dim tbl As New LookUpTable
            tbl.TableName = strTableName

            For Each dr As DataRow In ar
                Dim v As New LookUpValue(dr)
                tbl.Add(v)
            Next

            ' Two names that differ only in case produce the same key here, and Add throws on the
            ' duplicate.
            ltDict.Add(tbl.TableName.ToLower, tbl)
        Next

        ' The finished dictionary is assigned in one step, so readers see either the old set or
        ' the complete new one.
        LookUpTables = ltDict
    End Sub

    Public Shared Function FindLookUpTable(ByVal strTableName As String) As LookUpTable
        strTableName = strTableName.ToLower

        ' Lookup ignores case because keys were stored lower-cased, and an unknown name gives
        ' Nothing.
        If LookUpTables.ContainsKey(strTableName.ToLower) Then
            Return LookUpTables(strTableName)
        End If

        Return Nothing
    End Function

    Public Shared Function FindLookUpTable(ByVal strTableName As String, ByVal intRegion As DalvirixRegion) As LookUpTable
        Dim t As LookUpTable = FindLookUpTable(strTableName)
        If t IsNot Nothing Then Return t.FilterByRegion(intRegion)

        Return Nothing
    End Function

    Public Shared Sub Reset()
        LookUpTables = Nothing
    End Sub
End Class
End Namespace
