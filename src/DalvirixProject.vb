Imports System.Xml
Imports Aldenor.IO
Imports Aldenor.Office
Imports Aldenor.Types
Imports Aldenor.Xml

''' <summary>
''' One project: the schedules held by a ScheduleDataManager together with the project details
''' shown on the main form (name, reference, created by) and the project's own customer
''' information fields. It writes and reads the .bel document and builds the schedule report used
''' for the clipboard, the CSV and Excel exports, the PDF quote and the print preview.
''' </summary>
Public Class DalvirixProject

#Region " Variables "
    Private mvarValveSizerForm As IValveSizerForm
    Private mvarScheduleDataManager As ScheduleDataManager
    ''' <summary>
    ''' Customer information kept with the project, keyed by field name (the control name without
    ''' its three-letter prefix, e.g. "CustomerCity" or "ShippingAssembly").
    ''' </summary>
    Private mvarCustomerInformationFields As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private mvarOverrideCustomerInformationFields As Boolean

    ''' <summary>
    ''' The schedules a report lists, in this order. Combined only repeats the valve schedules.
    ''' </summary>
    Private Shared ReadOnly ReportScheduleTables As ScheduleTableName() = {ScheduleTableName.Water, ScheduleTableName.Steam,
        ScheduleTableName.PressureIndependent, ScheduleTableName.DamperActuator, ScheduleTableName.Retrofit,
        ScheduleTableName.Piping, ScheduleTableName.Sensors}
#End Region

#Region " Constructor "
    ''' <summary>
    ''' The new project becomes DalvirixGlobals.Current.Project, which the customer and shipping
    ''' forms read.
    ''' </summary>
    Public Sub New(formValveSizer As IValveSizerForm, scheduleManager As ScheduleDataManager)
        mvarValveSizerForm = formValveSizer
        mvarScheduleDataManager = scheduleManager

        DalvirixGlobals.Current.Project = Me
    End Sub
#End Region

#Region " Properties "
    Public ReadOnly Property ValveSizerForm As IValveSizerForm
        Get
            Return mvarValveSizerForm
        End Get
    End Property

    ''' <summary>
    ''' The name lives in the main form's project name box, so both always agree.
    ''' </summary>
    Public Property ProjectName As String
        Get
            If mvarValveSizerForm Is Nothing Then Return String.Empty
            Return mvarValveSizerForm.ProjectName
        End Get
        Set(value As String)
            If mvarValveSizerForm IsNot Nothing Then mvarValveSizerForm.ProjectName = value
        End Set
    End Property

    ''' <summary>
    ''' True when the project keeps its own customer information instead of the application
    ''' defaults.
    ''' </summary>
    Public Property OverrideCustomerInformationFields As Boolean
        Get
            Return mvarOverrideCustomerInformationFields
        End Get
        Set(value As Boolean)
            mvarOverrideCustomerInformationFields = value
        End Set
    End Property
#End Region

#Region " Customer Information "
    ''' <summary>
    ''' The project's value for the field. When the project holds none and boolProjectOnly is
    ''' False, the application default (DalvirixGlobals.CustomerInformationField) is returned.
    ''' </summary>
    Public Function GetCustomerInformationField(strFieldName As String, boolProjectOnly As Boolean) As String
        Dim strValue As String = String.Empty
        mvarCustomerInformationFields.TryGetValue(strFieldName, strValue)
        If strValue Is Nothing Then strValue = String.Empty

        If strValue = String.Empty AndAlso Not boolProjectOnly Then
            strValue = DalvirixGlobals.Current.CustomerInformationField(strFieldName)
        End If

        Return strValue
    End Function

    Public Sub SetCustomerInformationField(strFieldName As String, strValue As String)
        mvarCustomerInformationFields(strFieldName) = If(strValue, String.Empty)
    End Sub
#End Region

#Region " Bel File "
    ''' <summary>
    ''' The .bel document: root DalvirixPsFile with the Properties element (project details,
    ''' discount multipliers, customer information) followed by the Schedules element written by
    ''' ScheduleDataManager.SaveSchedulesToXml.
    ''' </summary>
    Public Function GenerateBelXmlDocument() As XmlDocument
        Dim xmlDoc As New XmlDocument
        xmlDoc.AppendChild(xmlDoc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        Dim xmlRoot As XmlElement = xmlDoc.CreateElement("DalvirixPsFile")
        xmlDoc.AppendChild(xmlRoot)

        Dim xmlProperties As XmlElement = SwXml.CreateChildElementNode(xmlRoot, "Properties")
        If mvarValveSizerForm IsNot Nothing Then
            SwXml.CreateChildElementNode(xmlProperties, "ProjectName").InnerText = mvarValveSizerForm.ProjectName
            SwXml.CreateChildElementNode(xmlProperties, "ProjectReference").InnerText = mvarValveSizerForm.ProjectReference
            SwXml.CreateChildElementNode(xmlProperties, "ProjectCreatedBy").InnerText = mvarValveSizerForm.ProjectCreatedBy
        End If

        ' The multipliers the prices were worked out with; LoadBelFile compares them with the
        ' current ones. A multiplier chosen for this schedule wins over the stored default.
        With DalvirixGlobals.Current
            Dim dblWaterDiscountMultiplier As Double = .WaterDiscountMultiplier
            If .CurrentWaterDiscountMultiplier > 0 Then dblWaterDiscountMultiplier = .CurrentWaterDiscountMultiplier
            SwXml.CreateChildElementNode(xmlProperties, "WaterDiscountMultiplier").InnerText = XmlConvert.ToString(dblWaterDiscountMultiplier)
            SwXml.CreateChildElementNode(xmlProperties, "AirDiscountMultiplier").InnerText = XmlConvert.ToString(.AirDiscountMultiplier)
        End With

        SwXml.CreateChildElementNode(xmlProperties, "OverrideCustomerInformationFields").InnerText = OverrideCustomerInformationFields.ToString
        Dim xmlCustomerInformation As XmlElement = SwXml.CreateChildElementNode(xmlProperties, "CustomerInformation")
        For Each kvp As KeyValuePair(Of String, String) In mvarCustomerInformationFields
            Dim xmlField As XmlElement = SwXml.CreateChildElementNode(xmlCustomerInformation, "Field")
            SwXml.SetAttributeValue(xmlField, "name", kvp.Key, True)
            xmlField.InnerText = kvp.Value
        Next

        mvarScheduleDataManager.SaveSchedulesToXml(xmlRoot)

        Return xmlDoc
    End Function

    ''' <summary>
    ''' Reads the Properties element back: the project details go to the main form, the override
    ''' flag and customer information to this project. The schedules and the discount multipliers
    ''' are read by the caller.
    ''' </summary>
    Public Sub LoadFromXml(xmlDoc As XmlDocument)
        Dim xmlProperties As XmlElement = SwXml.FindChildElementByName(xmlDoc.DocumentElement, "Properties", False)
        If xmlProperties Is Nothing Then Exit Sub

        If mvarValveSizerForm IsNot Nothing Then
            mvarValveSizerForm.ProjectName = SwXml.GetChildNodeText(xmlProperties, "ProjectName", "")
            mvarValveSizerForm.ProjectReference = SwXml.GetChildNodeText(xmlProperties, "ProjectReference", "")
            mvarValveSizerForm.ProjectCreatedBy = SwXml.GetChildNodeText(xmlProperties, "ProjectCreatedBy", "")
        End If

        OverrideCustomerInformationFields = SwBoolean.Parse(SwXml.GetChildNodeText(xmlProperties, "OverrideCustomerInformationFields", "False"))

        mvarCustomerInformationFields.Clear()
        Dim xmlCustomerInformation As XmlElement = SwXml.FindChildElementByName(xmlProperties, "CustomerInformation", False)
        If xmlCustomerInformation IsNot Nothing Then
            For Each xmlField As XmlElement In xmlCustomerInformation.SelectNodes("Field")
                Dim strName As String = SwXml.GetAttributeString(xmlField, "name", "")
                If strName = String.Empty Then Continue For
                SetCustomerInformationField(strName, xmlField.InnerText)
            Next
        End If
    End Sub
#End Region

#Region " Report "
    ''' <summary>
    ''' The whole project as comma-separated lines: the project details, then each schedule that
    ''' has rows (a heading line and one line per row, see GenerateCsvReportSchedule), separated
    ''' by empty lines. strError receives the reason when the report cannot be built.
    ''' </summary>
    Public Function GenerateCsvReport(ByRef strError As String, intColumnSet As ScheduleColumnSets) As String
        Try
            Return BuildCsvReport(intColumnSet, ",", New List(Of Integer), 0)
        Catch ex As Exception
            strError = ex.Message
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' One schedule: a heading line (an empty schedule cell, then the column headers of the column
    ''' set) and a line per row in position order. With ScheduleColumnSets.None every column of the
    ''' schedule that is not hidden is listed.
    ''' </summary>
    Public Function GenerateCsvReportSchedule(intScheduleTableName As ScheduleTableName, intColumnSet As ScheduleColumnSets, strSeparator As String) As String
        Dim sbSchedule As New System.Text.StringBuilder
        Dim dtSchedule As DataTable = mvarScheduleDataManager.GetDataTable(intScheduleTableName)
        If dtSchedule Is Nothing Then Return String.Empty

        Dim chl As ScheduleColumnHeaderList = mvarScheduleDataManager.GetColumns(intScheduleTableName, intColumnSet)

        Dim listHeadings As New List(Of String)
        listHeadings.Add(String.Empty)
        For Each ch As ScheduleColumnHeader In chl
            listHeadings.Add(ch.GetHeaderText)
        Next
        sbSchedule.Append(CsvLine(listHeadings, strSeparator))

        Dim strTableText As String = ScheduleTableText(intScheduleTableName)
        Dim dvSchedule As New DataView(dtSchedule)
        If dtSchedule.Columns.Contains("PosNumeric") Then dvSchedule.Sort = "PosNumeric ASC"

        Dim intRow As Integer = 0
        For Each drv As DataRowView In dvSchedule
            sbSchedule.Append(vbCrLf)
            sbSchedule.Append(GenerateCsvReportScheduleRow(drv.Row, chl, strTableText, strSeparator, intRow))
            intRow += 1
        Next

        Return sbSchedule.ToString
    End Function

    ''' <summary>
    ''' One schedule row: the schedule name (on the schedule's first row only, intRow = 0, so it
    ''' reads as a group label), then the row's value for each column, formatted with the column's
    ''' format string. Every value is quoted.
    ''' </summary>
    Public Function GenerateCsvReportScheduleRow(dr As DataRow, chl As ScheduleColumnHeaderList, strTableText As String, strSeparator As String, intRow As Integer) As String
        Dim listValues As New List(Of String)
        listValues.Add(If(intRow = 0, strTableText, String.Empty))

        For Each ch As ScheduleColumnHeader In chl
            Dim strValue As String = String.Empty
            If ch.Datasource <> String.Empty AndAlso dr.Table.Columns.Contains(ch.Datasource) Then
                Dim objValue As Object = dr(ch.Datasource)
                If objValue Is DBNull.Value OrElse objValue Is Nothing Then
                    strValue = String.Empty
                ElseIf ch.FormatString <> String.Empty AndAlso TypeOf objValue Is IFormattable Then
                    strValue = DirectCast(objValue, IFormattable).ToString(ch.FormatString, Nothing)
                Else
                    strValue = objValue.ToString
                End If
            End If
            listValues.Add(strValue)
        Next

        Return CsvLine(listValues, strSeparator)
    End Function

    ''' <summary>
    ''' Builds the report. listHeadingRows receives the 1-based line numbers of the schedule
    ''' heading lines and intColumnCount the widest line's cell count.
    ''' </summary>
    Private Function BuildCsvReport(intColumnSet As ScheduleColumnSets, strSeparator As String,
                                    listHeadingRows As List(Of Integer), ByRef intColumnCount As Integer) As String
        Dim sbReport As New System.Text.StringBuilder
        Dim intLines As Integer = 0

        Dim listProjectLines As New List(Of String())
        listProjectLines.Add({ReportText("lblProjectName", "Project Name:"), ProjectName})
        If mvarValveSizerForm IsNot Nothing Then
            listProjectLines.Add({ReportText("lblProjectReference", "Project Reference:"), mvarValveSizerForm.ProjectReference})
            listProjectLines.Add({ReportText("lblProjectCreatedBy", "Created By:"), mvarValveSizerForm.ProjectCreatedBy})
        End If
        For Each arrLine As String() In listProjectLines
            If intLines > 0 Then sbReport.Append(vbCrLf)
            sbReport.Append(CsvLine(arrLine, strSeparator))
            intLines += 1
        Next
        intColumnCount = 2

        For Each intScheduleTableName As ScheduleTableName In ReportScheduleTables
            Dim dtSchedule As DataTable = mvarScheduleDataManager.GetDataTable(intScheduleTableName)
            If dtSchedule Is Nothing OrElse dtSchedule.Rows.Count = 0 Then Continue For

            ' An empty line, then the schedule's heading line.
            sbReport.Append(vbCrLf)
            intLines += 1
            listHeadingRows.Add(intLines + 1)

            sbReport.Append(vbCrLf)
            Dim strSchedule As String = GenerateCsvReportSchedule(intScheduleTableName, intColumnSet, strSeparator)
            sbReport.Append(strSchedule)
            intLines += dtSchedule.Rows.Count + 1

            intColumnCount = Math.Max(intColumnCount, mvarScheduleDataManager.GetColumns(intScheduleTableName, intColumnSet).Count + 1)
        Next

        Return sbReport.ToString
    End Function

    ''' <summary>
    ''' Joins the values, each in double quotes (inner quotes doubled). Line breaks inside a value
    ''' become spaces so that every row stays on one line.
    ''' </summary>
    Private Shared Function CsvLine(values As IEnumerable(Of String), strSeparator As String) As String
        Dim listQuoted As New List(Of String)
        For Each strValue As String In values
            strValue = If(strValue, String.Empty).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            listQuoted.Add(Chr(34) & strValue.Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34))
        Next
        Return String.Join(strSeparator, listQuoted)
    End Function

    Private Shared Function ScheduleTableText(intScheduleTableName As ScheduleTableName) As String
        Return ReportText("ScheduleTableName." & intScheduleTableName.ToString, SwString.StrUncram(intScheduleTableName.ToString))
    End Function

    Private Shared Function ReportText(strTextId As String, strDefault As String) As String
        Dim strText As String = DalvirixTextTranslations.GetText(strTextId, "")
        If strText = String.Empty Then strText = strDefault
        Return strText
    End Function
#End Region

#Region " Excel and PDF "
    ''' <summary>
    ''' Opens the report (all columns) in Excel, bolds the schedule heading lines, fits the
    ''' columns and saves the workbook as strSaveAsFileName. With boolCloseWorkbook the workbook is
    ''' closed after saving (a file to attach); otherwise Excel is left showing it. Returns the
    ''' error text, empty on success.
    ''' </summary>
    Public Function GenerateExcelWorkbook(strSaveAsFileName As String, boolCloseWorkbook As Boolean) As String
        Dim strError As String = String.Empty
        Dim listHeadingRows As New List(Of Integer)
        Dim intColumnCount As Integer = 0
        Dim strCsv As String

        Try
            strCsv = BuildCsvReport(ScheduleColumnSets.None, ",", listHeadingRows, intColumnCount)
        Catch ex As Exception
            Return ex.Message
        End Try

        Dim strCsvFileName As String = SwFile.TempFileGetName(DalvirixGlobals.Current.TempFilePath(False), "Report", "csv")
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = SwExcel.Application.OpenCsvFromString(strCsv, strCsvFileName, strError, Nothing)
        If wb Is Nothing Then
            SwFile.FileDelete(strCsvFileName, False, "")
            If strError = String.Empty Then strError = "Cannot open the report in Excel."
            Return strError
        End If

        Dim wsReport As Microsoft.Office.Interop.Excel.Worksheet = SwExcel.Workbook.GetActiveWorksheet(wb)
        If wsReport IsNot Nothing Then
            For Each intRow As Integer In listHeadingRows
                SwExcel.ManualReports.CsvBoldHeadingRow(wsReport, intRow, True)
            Next
            SwExcel.Range.AutoFitColumns(wsReport, 1, intColumnCount, 150.0, False)
            SwExcel.Worksheet.SetWorksheetName(wsReport, If(ProjectName.Trim = String.Empty, "Schedule", ProjectName))
        End If

        strError = SwExcel.Workbook.SaveAs(wb, strSaveAsFileName, boolCloseWorkbook, CType(-1, Microsoft.Office.Interop.Excel.XlFileFormat))
        If strError = String.Empty AndAlso Not boolCloseWorkbook Then wb.Application.Visible = True

        SwFile.FileDelete(strCsvFileName, False, "")
        SwExcel.Application.KillAllDeadInstances()

        Return strError
    End Function

    ''' <summary>
    ''' Publishes the first sheet of the workbook strXlsFileName as the PDF strPdfFileName through
    ''' Excel. Returns the error text, empty on success.
    ''' </summary>
    Public Function GeneratePdfFromXls(strPdfFileName As String, strXlsFileName As String) As String
        Dim strError As String = String.Empty

        Dim wb As Microsoft.Office.Interop.Excel.Workbook = SwExcel.Application.OpenWorkbook(strXlsFileName, True, strError)
        If wb Is Nothing Then
            If strError = String.Empty Then strError = "Cannot open the file '" & SwFile.FileSpecFileName(strXlsFileName) & "'."
            Return strError
        End If

        Dim wsQuote As Microsoft.Office.Interop.Excel.Worksheet = SwExcel.Workbook.GetActiveWorksheet(wb)
        If wsQuote Is Nothing Then
            strError = "The file '" & SwFile.FileSpecFileName(strXlsFileName) & "' has no worksheet."
        Else
            ExcelLateBinding.ExportExcelToPdf(wsQuote, strPdfFileName, strError, False)
        End If

        wb.Close(False)
        SwExcel.Application.KillAllDeadInstances()

        Return strError
    End Function
#End Region

End Class
