' A list of ScheduleRow objects with a linear search by RowMfgPartNumber.
Imports Aldenor.Data

Public Class ScheduleRowList
    ' ------------------------------------------------------------------------------------
    Inherits List(Of ScheduleRow)

    ' ------------------------------------------------------------------------------------
    Public Function FindByRowMfgPartNumber(ByVal strMfgPartNumber As String) As ScheduleRow

        For Each r As ScheduleRow In Me
            ' Returns the earliest match in list order, so any duplicate part numbers later in the
            ' list are never returned.
            If r.RowMfgPartNumber = strMfgPartNumber Then Return r
        Next

        ' Reached when the list is empty or no row matches.
        Return Nothing

    End Function
    ' ------------------------------------------------------------------------------------

End Class
