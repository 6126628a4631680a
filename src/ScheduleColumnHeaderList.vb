Option Strict Off
''' <summary>
''' Collection class to hold both displayed and hidden columns of data. 
''' </summary>
''' <remarks></remarks>
Public Class ScheduleColumnHeaderList
    Inherits Generic.List(Of ScheduleColumnHeader)

    ''' <summary>
    ''' Filters the column's using the column ID
    ''' </summary>
    ''' <param name="strColumnId">The unique identifer of the column</param>
    ''' <returns>The schedule column header that is being searched for</returns>
    ''' <remarks></remarks>
    Public Function FindByColumnId(strColumnId As String) As ScheduleColumnHeader

        ' Returns the first match, so later duplicates are never found. Returns Nothing when there
        ' is no match.
        For Each column As ScheduleColumnHeader In Me
            If (column.ColumnId = strColumnId) Then
                Return column
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' The data property name is used to bind the column to the column's data value
    ''' </summary>
    ''' <param name="strDataPropertyName">Data property to filter the columns by</param>
    ''' <returns>The column header that is filtere for using the data property</returns>
    ''' <remarks></remarks>
    Public Function FindByDataPropertyName(strDataPropertyName As String) As ScheduleColumnHeader

        ' Matches on Datasource, not on ColumnId.
        For Each column In Me
            If (column.Datasource = strDataPropertyName) Then
                Return column
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Removes only the first match. An absent name does nothing.
    ''' </summary>
    Public Sub RemoveByDataPropertyName(strDataPropertyName As String)
        Dim column As ScheduleColumnHeader = FindByDataPropertyName(strDataPropertyName)
        If (column Is Nothing) Then Return
        Remove(column)
    End Sub

    ''' <summary>
    ''' Load the default column values into the list
    ''' </summary>
    ''' <returns>Set of default column where each column header constructed from each row of the ScheduleColumns datatable</returns>
    ''' <remarks></remarks>
    Public Shared Function LoadFromDatabase() As ScheduleColumnHeaderList

        Dim data As New ScheduleColumnHeaderList()

        ' LIKE '%region%' is a substring match, so a Region cell that lists several regions
        ' matches each of them. DisplayOrder sets the list order.
        Dim sSql As String = "SELECT * FROM ScheduleColumns " _
                                                & "WHERE Region LIKE '%" _
                                                & DalvirixGlobals.Current.Region.ToString _
                                                & "%' ORDER BY DisplayOrder"
        Dim errMsg As String = String.Empty

        Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(sSql, "ScheduleColumns", errMsg)

        ' A load error returns an empty list, not Nothing.
        If (errMsg <> String.Empty) Then
            Return data
        End If

        For Each row As DataRow In dt.Rows
            Dim tcolumn As ScheduleColumnHeader = New ScheduleColumnHeader(row)
            '---------------------------------------
            If (DalvirixGlobals.Current.Region = DalvirixRegion.EU) Then
                Select Case tcolumn.ColumnId
                    Case "scheduleFlowWater"
                    Case "scheduleCloseOffPressure"
                        If (tcolumn.DisplayText.EndsWith("[kPa]")) Then
                            tcolumn.DisplayText = tcolumn.DisplayText
                        End If
                End Select
            End If

            '---------------------------------------
            data.Add(tcolumn)
        Next
        Return data
    End Function

    ''' <summary>
    ''' The new list holds the same header objects, so changes made through it also affect this
    ''' list.
    ''' </summary>
    Public Function GetCheckedColumns() As ScheduleColumnHeaderList

        Dim lstChecked As New ScheduleColumnHeaderList
        For Each column In Me
            If (column.Checked) Then
                lstChecked.Add(column)
            End If
        Next

        Return lstChecked
    End Function

    Public Sub UncheckAll()
        For Each column In Me
            column.Checked = False
        Next
    End Sub

End Class
