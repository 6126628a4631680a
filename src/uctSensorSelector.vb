Imports Aldenor.Data
Imports Aldenor.Types
Imports Aldenor.Dalvirix.Data

''' <summary>
''' Sensor part selection. The sensors of the chosen medium and preselect category are listed in
''' dgvSensors, and the selected one is added to the Sensors schedule.
''' </summary>
Partial Public Class uctSensorSelector

    Private Property Sensors As SensorTable

    ''' <summary>
    ''' While this is true, changes of the medium and category controls do not refilter the grid.
    ''' </summary>
    Private boolIgnoreFilter As Boolean = False

#Region " BASE PROPERTIES "

    Public Overrides ReadOnly Property PartSelectionType() As DalvirixPartSelectionType
        Get
            Return DalvirixPartSelectionType.Sensor
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Item order of cbxSensorMedium gives the codes: Air first (1), Water second (2). Nothing
    ''' chosen gives Unknown.
    ''' </summary>
    Public ReadOnly Property SelectedMedium As SensorMedium
        Get
            Return CType(cbxSensorMedium.SelectedIndex + 1, SensorMedium)
        End Get
    End Property

    ''' <summary>
    ''' The checked category; the check boxes are named "optBodyStyle" plus the SensorPreselect
    ''' value by InitializePreselectionCategories.
    ''' </summary>
    Public ReadOnly Property SelectedPreselect As SensorPreselect
        Get
            For Each chk As CheckBox In GetPreselectCheckBoxes()
                If chk.Checked Then Return CType(SwInteger.Parse(chk.Name.Substring("optBodyStyle".Length), 0, ""), SensorPreselect)
            Next
            Return SensorPreselect.Unknown
        End Get
    End Property

    Public Overrides Sub Initialize(ByVal formValveSizer As IValveSizerForm, ByVal scheduleManager As uctDalvirixSchedule)
        MyBase.Initialize(formValveSizer, scheduleManager)

        Dim strError As String = String.Empty
        Sensors = New SensorTable(strError)
        If strError <> String.Empty Then DalvirixMessageBox.ShowError("Unable to load sensors: " & strError)

        cbxSensorMedium.Items.Clear()
        ' Item order defines the SensorMedium codes: Air must stay first (1), Water second (2).
        cbxSensorMedium.Items.Add(DalvirixTextTranslations.GetText("lblDiscountAir", ""))
        cbxSensorMedium.Items.Add(DalvirixTextTranslations.GetText("lblDiscountWater", ""))

        InitializeSensorPreselection()

        With dgvSensors
            ValveSizer.FormatDataGridView(dgvSensors)
            .ScrollBars = ScrollBars.Both
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        'Must assign after FormatDataGridView
        dgcSensorDatasheet.DefaultCellStyle.ForeColor = Color.Blue
        dgcSensorDatasheet.DefaultCellStyle.SelectionForeColor = Color.Blue
        dgcSensorDatasheet.DefaultCellStyle.Font = New Font(dgvSensors.DefaultCellStyle.Font, FontStyle.Underline)

        ResetControls()
    End Sub

    Private Sub InitializeSensorPreselection()

        Dim path As String = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\" & DalvirixGlobals.Current.Region.ToString() & "\"

        ' use the lookup dictionary to get the lookup table, so language is supported
        Dim table As LookUpTable = LookUpTableDictionary.FindLookUpTable("SensorPreselect", DalvirixGlobals.Current.Region)
        If table Is Nothing Then Exit Sub
        InitializePreselectionCategories(grpSensorTypes, path, table, AddressOf chk_Checked)

    End Sub

    Private Function GetPreselectCheckBoxes() As List(Of CheckBox)
        Dim list As New List(Of CheckBox)
        For Each ctlTable As Control In grpSensorTypes.Controls
            If TypeOf ctlTable Is TableLayoutPanel Then
                For Each ctl As Control In ctlTable.Controls
                    If TypeOf ctl Is CheckBox Then list.Add(DirectCast(ctl, CheckBox))
                Next
            End If
        Next
        Return list
    End Function

    ''' <summary>
    ''' One category at a time: the measuring range table shows the data of that category.
    ''' </summary>
    Private Sub chk_Checked(ByVal sender As Object, ByVal e As EventArgs)
        Dim chk As CheckBox = CType(sender, CheckBox)

        If chk.Checked Then
            Dim boolIgnore As Boolean = boolIgnoreFilter
            boolIgnoreFilter = True
            For Each chkOther As CheckBox In GetPreselectCheckBoxes()
                If chkOther IsNot chk Then chkOther.Checked = False
            Next
            boolIgnoreFilter = boolIgnore
        End If

        FilterSensorGrid()
    End Sub

    Private Sub cbxSensorMedium_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxSensorMedium.SelectedIndexChanged
        FilterSensorGrid()
    End Sub

    ''' <summary>
    ''' Filters on the medium and the category chosen; with neither chosen every sensor is listed.
    ''' </summary>
    Private Sub FilterSensorGrid()
        If boolIgnoreFilter Then Exit Sub
        If Sensors Is Nothing OrElse Sensors.SensorDataView Is Nothing Then Exit Sub

        ' The medium column holds pipe-delimited codes, so a sensor flagged "|1||2|" lists under
        ' both media; the category is a single SensorPreselect code.
        Dim strFilter As String = String.Empty
        If SelectedMedium <> SensorMedium.Unknown Then
            strFilter = String.Format("SensorMediumFlags LIKE '%|{0}|%'", CInt(SelectedMedium))
        End If
        If SelectedPreselect <> SensorPreselect.Unknown Then
            If strFilter <> String.Empty Then strFilter &= " AND "
            strFilter &= String.Format("SensorPreselect = {0}", CInt(SelectedPreselect))
        End If

        Sensors.SensorDataView.RowFilter = strFilter
        Sensors.SensorDataView.Sort = "MfgPartNumber"
        dgvSensors.DataSource = Sensors.SensorDataView

        EnableDisableControls()
    End Sub

    Private Sub EnableDisableControls()
        Dim dr As DataRow = GetSelectedSensorRow()
        btnAddToSchedule.Enabled = dr IsNot Nothing
        btnAddSensorManually.Enabled = Sensors IsNot Nothing AndAlso Sensors.SensorDataView IsNot Nothing

        ' frmMeasuringRangeTable has range data for these categories only.
        Select Case GetMeasuringRangePreselect(dr)
            Case SensorPreselect.Temperature, SensorPreselect.Humidity, SensorPreselect.Pressure
                btnMeasuringRange.Enabled = True
            Case Else
                btnMeasuringRange.Enabled = False
        End Select
    End Sub

    Private Function GetSelectedSensorRow() As DataRow
        If dgvSensors.SelectedRows.Count = 0 Then Return Nothing
        Dim drv As DataRowView = TryCast(dgvSensors.SelectedRows(0).DataBoundItem, DataRowView)
        If drv Is Nothing Then Return Nothing
        Return drv.Row
    End Function

    ''' <summary>
    ''' The sensor's own category.
    ''' </summary>
    Private Function GetMeasuringRangePreselect(dr As DataRow) As SensorPreselect
        If dr Is Nothing Then Return SensorPreselect.Unknown
        Return CType(SwDataRow.GetIntegerValue(dr, "SensorPreselect", 0, 0), SensorPreselect)
    End Function

    ''' <summary>
    ''' "|2||4|" gives 2; an empty or non-numeric cell gives 0.
    ''' </summary>
    Private Function GetFirstFlag(dr As DataRow, strColumnName As String) As Integer
        Dim strValues() As String = GetListOfValuesFromFlags(SwDataRow.GetStringValue(dr, strColumnName, "", ""))
        Return SwInteger.Parse(strValues(0), 0, "")
    End Function

    Private Sub dgvSensors_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSensors.SelectionChanged
        EnableDisableControls()
    End Sub

    ''' <summary>
    ''' Header clicks are ignored.
    ''' </summary>
    Private Sub dgvSensors_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvSensors.CellClick
        If e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex = dgcSensorDatasheet.Index Then
            Dim drSensor As DataRow = CType(dgvSensors.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            Dim strPdfName As String = SwDataRow.GetStringValue(drSensor, "SensorDatasheet", "", "")

            If strPdfName <> String.Empty Then
                DalvirixGlobals.Current.ShowPdfFile(strPdfName)
            End If
        End If
    End Sub

    Private Sub btnMeasuringRange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMeasuringRange.Click
        Dim dr As DataRow = GetSelectedSensorRow()
        If dr Is Nothing Then Exit Sub

        Dim frm As New frmMeasuringRangeTable
        frm.Initialize(dr, GetMeasuringRangePreselect(dr))
        frm.ShowDialog()
    End Sub

    Private Sub btnAddToSchedule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddToSchedule.Click
        Dim dr As DataRow = GetSelectedSensorRow()
        If dr Is Nothing Then Exit Sub

        AddToSchedule(dr)
    End Sub

    Private Sub btnAddSensorManually_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddSensorManually.Click
        If Sensors Is Nothing OrElse Sensors.SensorDataView Is Nothing Then Exit Sub

        Dim dlg As New frmManuallySelectSensor
        dlg.Initialize(Sensors)
        If dlg.ShowDialog() = DialogResult.OK Then
            ' The dialog's sensor list is bound to rows of the sensor table.
            Dim drv As DataRowView = TryCast(dlg.cbxSensors.SelectedItem, DataRowView)
            If drv Is Nothing Then Exit Sub

            AddToSchedule(drv.Row)
        End If
    End Sub

    Private Sub AddToSchedule(drSensor As DataRow)
        Dim strError As String = String.Empty
        ScheduleManager.AddSensorToSchedule(drSensor, strError)
        If strError <> String.Empty Then DalvirixMessageBox.ShowError(strError)
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClearAll.Click
        ClearFormFilters()
    End Sub

    Public Sub ResetControls()
        boolIgnoreFilter = True
        cbxSensorMedium.SelectedIndex = -1
        For Each chk As CheckBox In GetPreselectCheckBoxes()
            chk.Checked = False
        Next
        boolIgnoreFilter = False

        FilterSensorGrid()
        EnableDisableControls()
    End Sub

    Public Overrides Sub ClearFormFilters()
        ResetControls()
    End Sub

    ''' <summary>
    ''' Shows the sensor of a Sensors schedule row again: its medium and category are chosen and
    ''' its grid row is selected. Rows of other schedules, or whose part is no longer in the
    ''' catalogue, are ignored.
    ''' </summary>
    Public Overrides Sub EditScheduleRow(ByVal sRow As ScheduleRow)
        If sRow.ScheduleName <> ScheduleTableName.Sensors Then Exit Sub
        If Sensors Is Nothing Then Exit Sub

        Dim drSensor As DataRow = Sensors.FindSensor(sRow.RowMfgPartNumber)
        If drSensor Is Nothing Then Exit Sub

        boolIgnoreFilter = True

        ' The current medium stays when the sensor has it, otherwise its first medium is chosen.
        Dim strMediumFlags As String = SwDataRow.GetStringValue(drSensor, "SensorMediumFlags", "", "")
        If SelectedMedium = SensorMedium.Unknown OrElse Not strMediumFlags.Contains("|" & CInt(SelectedMedium).ToString() & "|") Then
            Dim intMedium As Integer = GetFirstFlag(drSensor, "SensorMediumFlags")
            If intMedium >= 1 AndAlso intMedium <= cbxSensorMedium.Items.Count Then cbxSensorMedium.SelectedIndex = intMedium - 1
        End If

        Dim strName As String = "optBodyStyle" & CInt(GetMeasuringRangePreselect(drSensor)).ToString()
        For Each chk As CheckBox In GetPreselectCheckBoxes()
            chk.Checked = (chk.Name = strName)
        Next

        boolIgnoreFilter = False
        FilterSensorGrid()

        dgvSensors.ClearSelection()
        For Each gridRow As DataGridViewRow In dgvSensors.Rows
            ' Selects the grid row whose part number equals the scheduled sensor.
            If gridRow.Cells(dgcSensorModelNum.Name).Value.ToString = sRow.RowMfgPartNumber Then
                gridRow.Selected = True
                Exit For
            End If
        Next

        EnableDisableControls()
    End Sub

End Class
