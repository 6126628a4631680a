' Reads actuator records through the application's shared database connection and returns them as
' DataViews for grids and selection. LoadActuatorTable joins actuators to the valve assemblies of
' one valve part number in the current region and fills the enumeration text columns. It then
' rewrites close-off text from the valve's body rating or its diverting value, and adds a combined
' torque-or-force column. FindActuator fetches one row with a query chosen by the schedule table,
' priced from the newest list price already active. LoadDamperActuators loads the damper list with
' jackshaft data and LoadTorqueChart loads the damper torque chart; each of these table loads
' shows an error and returns Nothing when the load fails.
Option Explicit On
Option Strict On

Imports Aldenor.Data
Imports Aldenor.Types
Imports Aldenor.Tools

''' <summary>
''' Every member is Shared, so no instance state is kept between calls.
''' </summary>
Public Class ActuatorTable
  Inherits DalvirixTable



  ''' <summary>
  ''' Use this mode when valve body style is not Flow Control
  ''' </summary>
  Public Shared Function LoadActuatorTable(strValveMfgPartNumber As String, boolLaOnly As Boolean, Optional valveTable As ValveTable = Nothing, Optional boolOperatingModeDiverting As Boolean = False) As DataView

    ' Standard water valve
    Dim strSELECT As String = "SELECT DISTINCT Actuators.*,ValveAssemblies.ValveMfgPartNumber, ValveAssemblies.ActuatorMfgPartNumber, " &
        "ValveAssemblies.AssemblyDatasheet, ValveAssemblies.ActuatorValveCloseOff, ValveAssemblies.ActuatorValveCloseOffDiverting, ValveAssemblies.ActuatorValveCloseOff as ActuatorValveCloseOffMetric, ValveAssemblies.ActuatorFailSafePositionFlags, ValveAssemblies.MaxInletPressure, ValveAssemblies.AssemblyObsoleteDate, ValveAssemblies.ValveMaxDifferentialPressure FROM Actuators INNER JOIN ValveAssemblies ON Actuators.MfgPartNumber = ValveAssemblies.ActuatorMfgPartNumber OR ('2*' + Actuators.MfgPartNumber) = ValveAssemblies.ActuatorMfgPartNumber WHERE ValveMfgPartNumber = " & StrSql(strValveMfgPartNumber) & " AND Actuators.Region = " & CInt(DalvirixGlobals.Current.Region)

    ' The join accepts an assembly actuator number equal to the actuator's own number or to that
    ' number with "2*" in front, so either form links the same actuator row; DISTINCT merges only
    ' rows that are identical in every selected column.
    strSELECT &= " ORDER BY Actuators.MfgPartNumber "

    Dim strError As String = String.Empty
    ' On failure the call returns Nothing, and the message shown next comes back in strError.
    Dim dtActuators As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSELECT, "Actuators", strError)
    If dtActuators Is Nothing Then
      DalvirixMessageBox.ShowError("Unable to load Actuators: " & strError)
      Return Nothing
    End If

    Dim strColumName As String() = {"ActuatorAuxSwitches", "ActuatorSignal", "ActuatorSignalRange", "ActuatorNemaRating", "ActuatorValveCloseOff", "ActuatorValveCloseOffDiverting", "ActuatorPowerSourceFlags", "ActuatorRunningTime", "ActuatorFailSafePositionFlags"}
    ' Later steps read ActuatorValveCloseOffText and ActuatorValveCloseOffDivertingText, which the
    ' query does not select, so they rely on this call for the listed columns.
    DalvirixTable.PopulateEnumerations(dtActuators, strColumName)

    ' With no valveTable passed, close-off text stays as loaded and boolOperatingModeDiverting has
    ' no effect.
    If valveTable IsNot Nothing Then
      ' Do not load if valve is of flow control body style.
      If valveTable.GetStringValueForValve(strValveMfgPartNumber, "ValveBodyStyle") <> "9" Then
        ' For any body style other than "9", each row whose close-off text begins with "0" takes
        ' its figure from the valve's body rating instead.
        For Each tableRow As DataRow In dtActuators.Rows
          Dim strActuatorValeveCloseOff As String = tableRow("ActuatorValveCloseOffText").ToString
          ' If Actuator valve close off starts with a 0, its replaced with what is actually entered in the body rating column
          If strActuatorValeveCloseOff.StartsWith("0") Then
            ' This lookup depends only on the valve part number, so it yields the same text for
            ' every row it runs on.
            Dim strValveBodyRatingPsText As String = valveTable.GetStringValueForValve(strValveMfgPartNumber, "ValveBodyRatingPsText")
            ' If actuatorValve close off is 0 or NA then we do not consider the entire row for Table
            If strValveBodyRatingPsText = String.Empty Then   'Replaced NA with "" as GetStringValueForValve(strValveMfgPartNumber, "ValveBodyRatingPsText") always returns "" when value is NA
              ' Continue For skips only this row's rewrite; the row stays in the table with its
              ' close-off text unchanged.
              Continue For
            End If

            ' Only the part of the rating before the first space is used as the replacement.
            strValveBodyRatingPsText = SwString.StrLeftBeforeString(strValveBodyRatingPsText, " ")

            ' Replace swaps every "0" in the text, not only the leading one; for example, text "0"
            ' with a rating of "250" becomes "250".
            tableRow("ActuatorValveCloseOffText") = strActuatorValeveCloseOff.Replace("0", strValveBodyRatingPsText)
          End If
        Next
      Else
        ' Style "9" in diverting mode copies the diverting close-off text over the standard one,
        ' so every reader of ActuatorValveCloseOffText sees the diverting figure.
        If boolOperatingModeDiverting = True Then
          For Each tableRow As DataRow In dtActuators.Rows
            tableRow("ActuatorValveCloseOffText") = tableRow("ActuatorValveCloseOffDivertingText")
          Next
        End If
      End If
    End If

    ' These two columns take torque when a row has it and force otherwise; rows with neither keep
    ' DBNull in both.
    dtActuators.Columns.Add("ActuatorTorqueForce", GetType(String))
    dtActuators.Columns.Add("ActuatorTorqueForceInt", GetType(Integer))

    For Each row As DataRow In dtActuators.Rows

      Dim strActuatorTorque As String = GetStringValue(row, "ActuatorTorque")

      If strActuatorTorque <> String.Empty Then
        ' Translating the unit here, before the copy below, means ActuatorTorqueForce carries the
        ' translated label too.
        row("ActuatorTorque") = strActuatorTorque.Replace("Nm", DalvirixTextTranslations.GetText("lblTorqueUnitsNm"))

      End If


      row("ActuatorDatasheet") = ParseDatasheetColumn(GetStringValue(row, "ActuatorDatasheet"))
      row("ActuatorDescription") = ParseDatasheetColumn(GetStringValue(row, "ActuatorDescription"))

      ' Torque takes precedence over force when a row has both.
      If GetStringValue(row, "ActuatorTorque") <> String.Empty Then
        row("ActuatorTorqueForce") = row("ActuatorTorque")
        ' The integer copy is parsed from the digits of the display text, giving a value that
        ' sorts numerically; for example, "20 Nm" yields 20.
        row("ActuatorTorqueForceInt") = SwInteger.Parse(SwString.StrDigits(GetStringValue(row, "ActuatorTorque")))
      ElseIf GetStringValue(row, "ActuatorForce") <> String.Empty Then
        row("ActuatorTorqueForce") = row("ActuatorForce")
        row("ActuatorTorqueForceInt") = SwInteger.Parse(SwString.StrDigits(GetStringValue(row, "ActuatorForce")))
      End If

    Next
    ' Return the data view
    Dim dvActuators As New DataView(dtActuators)
    ' The view starts with no row filter or sort order.
    Return dvActuators

  End Function


  Public Shared Function FindActuator(strValveMfgPartNumber As String, strActuatorMfgPartNumber As String, intRegion As DalvirixRegion, intScheduleTableName As ScheduleTableName) As DataRow
    Dim strSELECT As String = String.Empty
    Dim boolWindows As Boolean = (DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows)
    Select Case intScheduleTableName
      ' Valve schedules match one assembly by both part numbers and price it by the assembly's
      ' MarketDescription rather than by the actuator's own number; the subquery takes the
      ' PriceList row with the latest ActiveDate not after now.
      Case Dalvirix.ScheduleTableName.Steam, Dalvirix.ScheduleTableName.Water, Dalvirix.ScheduleTableName.PressureIndependent
        strSELECT = "SELECT DISTINCT Actuators.*,ValveAssemblies.ValveMfgPartNumber, ValveAssemblies.ActuatorMfgPartNumber, " &
                            "ValveAssemblies.AssemblyDatasheet, ValveAssemblies.ActuatorValveCloseOff, " &
                            " (SELECT TOP 1 ListPrice FROM PriceList WHERE PriceList.MfgPartNumber = ValveAssemblies.MarketDescription AND PriceList.ActiveDate <= " & StrSqlDate(DateTime.Now, boolWindows) & " ORDER BY PriceList.ActiveDate DESC) As ListPrice,ValveAssemblies.ActuatorFailSafePositionFlags, ValveAssemblies.MaxInletPressure " &
                            "FROM Actuators INNER JOIN ValveAssemblies On Actuators.MfgPartNumber = ValveAssemblies.ActuatorMfgPartNumber OR ('2*' + Actuators.MfgPartNumber) = ValveAssemblies.ActuatorMfgPartNumber " &
                            "WHERE ValveMfgPartNumber = " & StrSql(strValveMfgPartNumber) & " AND ActuatorMfgPartNumber = " & StrSql(strActuatorMfgPartNumber)

      ' Damper schedules look up the actuator alone, limited to rows with a nonzero
      ' ActuatorDamper.
      Case Dalvirix.ScheduleTableName.DamperActuator
        strSELECT = "SELECT Actuators.*," &
           " (SELECT TOP 1 ListPrice FROM PriceList WHERE PriceList.MfgPartNumber = Actuators.MfgPartNumber AND PriceList.ActiveDate <= " & StrSqlDate(DateTime.Now, boolWindows) & " ORDER BY PriceList.ActiveDate DESC) As ListPrice " &
           "FROM Actuators " &
           " WHERE " &
           " ActuatorDamper <> 0 AND MfgPartNumber = " & StrSql(strActuatorMfgPartNumber)

      ' Retrofit looks up any actuator by part number, with no damper condition.
      Case Dalvirix.ScheduleTableName.Retrofit
        strSELECT = "SELECT Actuators.*," &
           " (SELECT TOP 1 ListPrice FROM PriceList WHERE PriceList.MfgPartNumber = Actuators.MfgPartNumber AND PriceList.ActiveDate <= " & StrSqlDate(DateTime.Now, boolWindows) & " ORDER BY PriceList.ActiveDate DESC) As ListPrice " &
           "FROM Actuators " &
           " WHERE MfgPartNumber = " & StrSql(strActuatorMfgPartNumber)
    End Select

    Dim strError As String = String.Empty
    ' strError is not checked here; whatever the call returns, including when no row matches, goes
    ' straight to the caller.
    Dim drActuator As DataRow = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataRow(strSELECT, "Actuators", strError)
    Return drActuator

  End Function

  Public Shared Function LoadDamperActuators() As DataView
    ' Only damper actuators whose preselect value is not 5, whose active and obsolete dates
    ' bracket today, and whose Region is 1 are returned; Region is fixed here rather than taken
    ' from the current globals. The LEFT JOIN keeps actuators with no jackshaft, leaving the
    ' jackshaft columns null. Price ties on the same date go to the highest ListPrice, then to
    ' PriceID.
    Dim strSELECT As String = "SELECT Actuators.*, " &
         "Jackshaft.Torque as JackshaftTorque, Jackshaft.ListPrice as JackshaftListPrice, Jackshaft.AssemblyAllowed, " &
         " (SELECT TOP 1 ListPrice FROM PriceList WHERE PriceList.MfgPartNumber = Actuators.MfgPartNumber AND PriceList.ActiveDate <= " & StrSqlDate(DateTime.Now, DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows) & " ORDER BY PriceList.ActiveDate DESC, ListPrice DESC, PriceID) As ListPrice " &
         "FROM Actuators" &
         " LEFT JOIN Jackshaft ON Jackshaft.ActuatorMfgPartnumber = Actuators.MfgPartnumber" &
         " WHERE ActuatorDamper <> 0 AND ActuatorDamperPreselect <> 5 AND " &
         "(ActuatorActiveDate IS NULL OR" & StrSqlDate(DateTime.Now, DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows) & " >= ActuatorActiveDate) AND " &
         "(ActuatorObsoleteDate IS NULL OR ActuatorObsoleteDate >= " & StrSqlDate(DateTime.Now, DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows) & ") AND Region = 1 " &
         " ORDER BY Actuators.MfgPartNumber "

    Dim strError As String = String.Empty
    Dim dtActuators As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSELECT, "Actuators", strError)
    If dtActuators Is Nothing Then
      DalvirixMessageBox.ShowError("Unable to load actuators: " & strError)
      Return Nothing
    End If

    ' lookup all the enumerated values for the enumerated fields.
    ' booleans are translate by the connection so we don't need to do anything.
    Dim strColumName As String() = {"ActuatorAuxSwitches", "ActuatorSignal", "ActuatorSignalRange", "ActuatorConnection", "ActuatorProductLine", "ActuatorRunningTime", "ActuatorDamperPreselect", "ActuatorNemaRating", "ActuatorPowerSourceFlags", "ActuatorPositionFeedback", "ActuatorRotationStroke"}
    DalvirixTable.PopulateEnumerations(dtActuators, strColumName)
    ' ConfiguredQty is added empty; nothing here fills it.
    dtActuators.Columns.Add("ConfiguredQty", GetType(Integer))

    ' Some text field values come with embedded PDF links
    '   Isolate links where necessary
    For Each row As DataRow In dtActuators.Rows
      row("ActuatorDatasheet") = ParseDatasheetColumn(GetStringValue(row, "ActuatorDatasheet"))
      row("ActuatorDescription") = ParseDatasheetColumn(GetStringValue(row, "ActuatorDescription"))
    Next

    ' Make sure the actuator torque column is a number.
    Dim dtNew = dtActuators.Clone
    ' Clone copies the schema without rows, and a column's DataType can change only while the
    ' column holds no data, so the typed copy is built first and the rows are imported into it.
    dtNew.Columns("ActuatorTorque").DataType = GetType(Double)
    For Each row As DataRow In dtActuators.Rows
      ' ImportRow converts each ActuatorTorque value to Double, so sorting and filtering on the
      ' view compare torque as numbers.
      dtNew.ImportRow(row)
    Next

    ' Return the data view
    Dim dvActuators As New DataView(dtNew)
    Return dvActuators

  End Function

  Public Shared Function LoadTorqueChart() As DataView
    ' The whole chart table is read with no filter and returned as is.
    Dim SELECTDamperTorque As String = "SELECT * FROM ActuatorDamperTorqueChart"
    Dim strError As String = String.Empty
    Dim dtDamperTorque = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(SELECTDamperTorque, "ActuatorDamperTorqueChart", strError)
    If dtDamperTorque Is Nothing Then
      DalvirixMessageBox.ShowError("Unable to load torque chart: " & strError)
      Return Nothing
    End If
    Dim DvTorqueChart As New DataView(dtDamperTorque)
    Return DvTorqueChart
  End Function


End Class
