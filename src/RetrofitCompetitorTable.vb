Imports Aldenor.Data

''' <summary>
''' The competitor products that Dalvirix parts replace (RetrofitRelationships).
''' </summary>
Public Class RetrofitCompetitorTable
    Inherits DalvirixTable

    ''' <summary>
    ''' The part numbers that replace one competitor part, separated by ";" ("A;B"); empty when
    ''' none does. Part numbers compare without regard to case, as in the database.
    ''' </summary>
    Public Shared Function GetListOfReplacementParts(ByVal strCompetitorPartNumber As String) As String
        Dim strErrorMessage As String = String.Empty
        Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT PartNumberReplacement, PartNumberCompetitor FROM RetrofitRelationships", "RetrofitRelationships", strErrorMessage)
        If dt Is Nothing Then Return String.Empty

        Dim listParts As New List(Of String)
        For Each dr As DataRow In dt.Rows
            Dim strReplacement As String = SwDataRow.GetStringValue(dr, "PartNumberReplacement", "", "")
            If String.Compare(SwDataRow.GetStringValue(dr, "PartNumberCompetitor", "", ""), strCompetitorPartNumber, True) = 0 AndAlso
                    strReplacement <> String.Empty AndAlso Not listParts.Contains(strReplacement) Then
                listParts.Add(strReplacement)
            End If
        Next
        Return String.Join(";", listParts)
    End Function

End Class
