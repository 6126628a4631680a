' Shows one part's measuring-range settings in a read-only grid, parsed from a semicolon-separated
' field of a data row that is chosen by the sensor kind. Initialize fills a DataTable, binds it,
' styles the grid and sizes the window to fit. While parsing, it also records which row is marked
' "Yes" as the factory setting. The Shown handler then colours that row, so Initialize must run
' before the form is shown. Selection is cleared whenever it changes, so no cell ever looks
' selected.
Imports Aldenor.Data
Imports Aldenor.Types

Public Class frmMeasuringRangeTable

    ''' <summary>
    ''' Zero-based grid row of the factory-setting entry, or -1 if there is none. Initialize sets it
    ''' and the Shown handler reads it.
    ''' </summary>
    Private Property HighlightRowIndex As Integer
    Public Sub Initialize(drRow As DataRow, sensorPreselect As SensorPreselect)
        Icon = DalvirixGlobals.GetIcon(Me)

        '1. Load translations
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me)

        '2. Set form title
        Text = DalvirixTextTranslations.GetText("btnMeasuringRange") & ": " + drRow("MfgPartNumber").ToString

        '3. Read data from row and create DataTable
        Dim dt As New DataTable
        Dim settings As New List(Of String)
        Dim row = 0
        HighlightRowIndex = -1
        dt.Columns.Add("MeasuringRangeSetting", GetType(String))
        dt.Columns.Add("MeasuringRange", GetType(String))
        dt.Columns.Add("MeasuringRangeMetric", GetType(String))
        dt.Columns.Add("MeasuringRangeFactorySetting", GetType(String))
        Dim fieldname As String = String.Empty
        Select Case sensorPreselect
            Case SensorPreselect.Temperature, SensorPreselect.Humidity
                fieldname = "SensorTempMeasuringRangeData"
            Case SensorPreselect.Pressure
                fieldname = "SensorPressureMeasuringRangeData"
            ' Any other sensor kind leaves before binding, so the grid stays empty and the window
            ' is not resized.
            Case Else
                Exit Sub
        End Select
        row = 1
        Dim result = SwDataRow.GetStringValue(drRow, fieldname)
        Dim settings_result = SwString.StrSplitToList(result, ";")
        ' Entries without exactly four comma-separated parts are skipped. The first four-part
        ' entry goes into settings instead of the grid. Because row starts at 1, the grid index is
        ' row - 2. For example, "a,b,c,d;1,2,3,No;4,5,6,Yes" gives grid rows at row 2 and 3, and
        ' the "Yes" entry gets index 1. If several entries say "Yes", the last one wins.
        For Each setting In settings_result
            Dim setting_temp As List(Of String)
            setting_temp = SwString.StrSplitToList(setting, ",")
            If setting_temp.Count = 4 Then
                If row = 1 Then
                    settings = setting_temp
                    row = row + 1
                Else
                    dt.Rows.Add(setting_temp.Item(0), setting_temp.Item(1), setting_temp.Item(2), setting_temp.Item(3))
                    If setting_temp.Item(3) = "Yes" Then
                        HighlightRowIndex = row - 2
                    End If
                    row = row + 1
                End If
            End If
        Next

        '4. Create DataView
        Dim dv As New DataView(dt)

        '5. Bind dataview to grid
        dgvMeasuringRange.DataSource = dv
        dgvMeasuringRange.Refresh()
        dgvMeasuringRange.Update()

        '6. Style the datagrid
        With Me.dgvMeasuringRange
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .EditMode = DataGridViewEditMode.EditProgrammatically
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            .RowTemplate.Height = 22
            .RowsDefaultCellStyle.SelectionBackColor = Color.Transparent
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            ' Selected cells take the normal colours, so a selection cannot be seen.
            .DefaultCellStyle.SelectionBackColor = dgvMeasuringRange.DefaultCellStyle.BackColor
            .DefaultCellStyle.SelectionForeColor = dgvMeasuringRange.DefaultCellStyle.ForeColor
        End With

        AutoSizeWindow()
    End Sub

    ''' <summary>
    ''' The grid size is the header height plus all row heights, and the sum of all column widths.
    ''' The window adds 52 and 31 pixels to these. For example, a 23-pixel header and three 22-pixel
    ''' rows give a grid height of 89 and a window height of 141.
    ''' </summary>
    Public Sub AutoSizeWindow()
        Dim iRowHeight As Integer = Me.dgvMeasuringRange.ColumnHeadersHeight
        For Each iRow As DataGridViewRow In Me.dgvMeasuringRange.Rows
            iRowHeight += iRow.Height
        Next
        Me.dgvMeasuringRange.Height = iRowHeight
        Me.Height = iRowHeight + 52

        Dim iColWidth As Integer = 0
        For Each iCol As DataGridViewColumn In Me.dgvMeasuringRange.Columns
            iColWidth += iCol.Width
        Next
        Me.dgvMeasuringRange.Width = iColWidth
        Me.Width = iColWidth + 31

    End Sub

    Private Sub dgvMeasuringRange_SelectionChanged(sender As Object, e As EventArgs) Handles dgvMeasuringRange.SelectionChanged
        Me.dgvMeasuringRange.ClearSelection()
    End Sub
    Private Sub HighlightFactorySettingRow() Handles Me.Shown
        ' An empty table gives Rows.Count 0, so nothing is highlighted. If no entry says "Yes",
        ' the index stays -1 and nothing is highlighted.
        If HighlightRowIndex >= 0 AndAlso HighlightRowIndex < dgvMeasuringRange.Rows.Count Then
            ' The colour is set on the row whose index Initialize stored.
            dgvMeasuringRange.Rows(HighlightRowIndex).DefaultCellStyle.BackColor = Color.Moccasin
        End If
    End Sub

    Private Sub dgvMeasuringRangee_SelectionChanged(sender As Object, e As EventArgs)

    End Sub
End Class
