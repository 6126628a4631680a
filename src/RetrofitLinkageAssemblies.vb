Imports Aldenor.Data
Imports Aldenor.Types

''' <summary>
''' Linkages that are sold fitted to their actuator as one kit. A kit is priced in PriceList under
''' the part number Linkage + "+" + actuator part number (for example "L1+A2").
''' </summary>
Public Class RetrofitLinkageAssemblies

    ''' <summary>
    ''' The kit linkages as a quoted list for an IN clause ("'L1','L2'"). With no kits it is "''",
    ''' so the clause stays valid and matches only rows without a linkage.
    ''' </summary>
    Public Shared Function GetInStatement() As String
        Dim strErrorMessage As String = String.Empty
        Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT DISTINCT MfgPartNumber FROM PriceList WHERE MfgPartNumber LIKE '%+%'", "PriceList", strErrorMessage)

        Dim listLinkages As New List(Of String)
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                Dim strLinkage As String = SwDataRow.GetStringValue(dr, "MfgPartNumber", "", "").Split("+"c)(0)
                If strLinkage <> String.Empty AndAlso Not listLinkages.Contains(SwString.StrSql(strLinkage)) Then listLinkages.Add(SwString.StrSql(strLinkage))
            Next
        End If
        If listLinkages.Count = 0 Then Return "''"
        Return String.Join(",", listLinkages)
    End Function

End Class
