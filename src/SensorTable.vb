Imports System.Data
Imports Aldenor.Data
Imports Aldenor.Types

''' <summary>
''' Sensor catalogue. SensorDataView holds every sensor with the display-text columns of its coded
''' values; the sensor selector filters it by medium and preselect category.
''' </summary>
Public Class SensorTable

    Inherits DalvirixTable

    Public Property SensorDataView As DataView

    ''' <summary>
    ''' When strError comes back non-empty, SensorDataView stays Nothing.
    ''' </summary>
    Public Sub New(ByRef strError As String)

        Dim strSQL As String = "SELECT * FROM Sensors ORDER BY MfgPartNumber"
        Dim table As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, "Sensors", strError)

        If table Is Nothing OrElse strError <> String.Empty Then
            Return
        End If

        ' Each column gets a "<name>Text" column, which ScheduleDataManager.AddSensorRow copies
        ' into the Sensors schedule.
        Dim enumerationColumns As String() = {"SensorApplicationFlags", "SensorOutputSignalFlags", "SensorDisplayType",
                                              "SensorProbeLengthMetric", "SensorMeasuredValueFlags",
                                              "SensorRelativeHumidityRangeFlags", "SensorCO2Range", "SensorFlowRange",
                                              "SensorValveSize", "SensorPowerSupplyDC", "SensorNemaRating",
                                              "SensorIECRating", "SensorMountingType", "SensorMountingTypeDuct"}
        PopulateEnumerations(table, enumerationColumns)

        ' A datasheet given per language ("EN=a.pdf|DE=b.pdf") keeps the current language's file;
        ' a plain file name stays as it is.
        For Each r As DataRow In table.Rows
            Dim strDatasheet As String = SwDataRow.GetStringValue(r, "SensorDatasheet", "", "")
            If strDatasheet.Contains("=") Then r("SensorDatasheet") = ParseDatasheetColumn(strDatasheet)
        Next

        SensorDataView = New DataView(table)

    End Sub

    ''' <summary>
    ''' Returns Nothing when no sensor has the part number.
    ''' </summary>
    Public Function FindSensor(strMfgPartNumber As String) As DataRow
        If SensorDataView Is Nothing Then Return Nothing
        Dim rows As DataRow() = SensorDataView.Table.Select("MfgPartNumber = '" & strMfgPartNumber.Replace("'", "''") & "'")
        If rows.Length = 0 Then Return Nothing
        Return rows(0)
    End Function

End Class
