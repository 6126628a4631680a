' Builds a read-only summary grid from seven schedule grids of a user control. Each schedule row
' with a part number adds one row holding its displayed description, the parent control's text, a
' looked-up product type and the displayed list price. Initialize drives the copy and calls
' GetProductType for each row. On its first call, GetProductType loads five database tables
' through InitializeDataTables into lookup objects kept in the form's fields, then searches them
' in a fixed order and maps the first hit to a type text according to which table matched.
' SensorParameters is a separate holder of two strings.
Option Strict On
Imports Aldenor.Data
Imports Aldenor.Dalvirix.Data
Public Class frmCombinedView

    ''' <summary>
    ''' Query results for the five tables, filled once by InitializeDataTables.
    ''' </summary>
    Private dtValveAssemblies As DataTable
    Private dtValves As DataTable
    Private dtActuators As DataTable
    Private dtPipingParts As DataTable
    Private dtAccessories As DataTable

    ''' <summary>
    ''' Lookup wrappers over the tables above. Each carries its key column name and a table tag in
    ''' CustomProperties, and ltAccessories being Nothing marks the set as not yet loaded.
    ''' </summary>
    Private ltValveAssemblies As SwLookupTable
    Private ltValves As SwLookupTable
    Private ltActuators As SwLookupTable
    Private ltPipingParts As SwLookupTable
    Private ltAccessories As SwLookupTable


    ''' <summary>
    ''' Each grid's DataSource must be a BindingSource over a DataView, or the casts below throw.
    ''' </summary>
    Public Sub Initialize(ByVal uctSchedule As uctDalvirixSchedule)

        '----------------------------------------------------------------
        '-- Create empty working datatable with columns to return
        '----------------------------------------------------------------
        Dim dgvArray As Array = New DalvirixDataGridView() {uctSchedule.dgvScheduleWater, uctSchedule.dgvScheduleSteam, _
                                               uctSchedule.dgvSchedulePressureIndependent, uctSchedule.dgvScheduleDamperActuator, _
                                               uctSchedule.dgvScheduleRetrofit, uctSchedule.dgvSchedulePiping, uctSchedule.dgvScheduleQuickQuote}
        ' Columns are untyped strings, and the captions hold the header texts applied after
        ' binding.
        Dim dtSchedule As DataTable = New DataTable
        dtSchedule.Columns.Add("RowMfgPartNumber")
        dtSchedule.Columns("RowMfgPartNumber").Caption = "Part Number"
        dtSchedule.Columns.Add("ApplicationType")
        dtSchedule.Columns("ApplicationType").Caption = "Application Type"
        dtSchedule.Columns.Add("ProductType")
        dtSchedule.Columns("ProductType").Caption = "Product Type"
        dtSchedule.Columns.Add("ListPrice")
        dtSchedule.Columns("ListPrice").Caption = "List Price"

        For Each dgvCurrent As DalvirixDataGridView In dgvArray
            Dim bndSource As BindingSource = CType(dgvCurrent.DataSource, BindingSource)
            Dim dvSchedule As DataView = CType(bndSource.DataSource, DataView)
            ' The loop relies on the copied rows being in the same order as the grid's rows, since
            ' intCurrentRow indexes both.
            Dim dtCurrent As DataTable = dvSchedule.ToTable
            Dim intCurrentRow As Integer = 0
            For Each drSchedule As DataRow In dtCurrent.Rows
                ' Rows with no part number are skipped, but intCurrentRow still advances so the
                ' grid index stays aligned with the table row.
                If Not drSchedule("RowMfgPartNumber").ToString = String.Empty Then
                    Dim drNew As DataRow = dtSchedule.NewRow
                    ' The part-number column receives the grid's formatted MarketDescription text,
                    ' and that same text is what GetProductType searches for.
                    drNew("RowMfgPartNumber") = dgvCurrent.Rows(intCurrentRow).Cells("MarketDescription").FormattedValue.ToString
                    drNew("ApplicationType") = dgvCurrent.Parent.Text
                    drNew("ProductType") = GetProductType(drNew("RowMfgPartNumber").ToString)
                    drNew("ListPrice") = dgvCurrent.Rows(intCurrentRow).Cells("ListPrice").FormattedValue.ToString
                    dtSchedule.Rows.Add(drNew)
                End If
                intCurrentRow += 1
            Next

        Next

        ' Binding first lets the grid generate one column per DataTable column, so Columns(name)
        ' below finds each one and copies its caption.
        dgvCombinedParts.DataSource = dtSchedule
        For Each dcCurrent As DataColumn In dtSchedule.Columns
            dgvCombinedParts.Columns(dcCurrent.ColumnName).HeaderText = dtSchedule.Columns(dcCurrent.ColumnName).Caption
        Next
        dgvCombinedParts.Refresh()
        dgvCombinedParts.Update()

        With dgvCombinedParts

            .AutoGenerateColumns = True
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing

            ' The size mode is set three times in this block, and the last value, AutoSize, is the
            ' one that stays.
            .ColumnHeadersHeight = 34
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

            .EditMode = DataGridViewEditMode.EditProgrammatically
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

            .RowTemplate.Height = 25
            .RowsDefaultCellStyle.SelectionBackColor = Color.Transparent

            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = True
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = False

            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            .AllowUserToResizeColumns = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .AllowUserToResizeRows = False
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            ' Selection colours equal the normal colours, and together with the SelectionChanged
            ' handler this keeps any selection invisible.
            .DefaultCellStyle.SelectionBackColor = dgvCombinedParts.DefaultCellStyle.BackColor
            .DefaultCellStyle.SelectionForeColor = dgvCombinedParts.DefaultCellStyle.ForeColor

        End With

        Dim dvSchedule1 As New DataView
        Dim bndScheduleSource1 As New BindingSource
        ' The grid is rebound to a BindingSource over the same table, replacing the direct table
        ' binding used for the captions.
        bndScheduleSource1.DataSource = dtSchedule
        dgvCombinedParts.DataSource = bndScheduleSource1

        dgvCombinedParts.Refresh()
        dgvCombinedParts.Update()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clearing on every selection change means no cell stays selected, matching the hidden
    ''' selection colours set in Initialize.
    ''' </summary>
    Private Sub dgvCombinedParts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCombinedParts.SelectionChanged
        dgvCombinedParts.ClearSelection()
    End Sub

    ''' <summary>
    ''' Returns the type text, an error message from loading or lookup, or empty when no table holds
    ''' the part number. The five tables are searched in order, and the first match decides.
    ''' </summary>
    Private Function GetProductType(ByVal strPartNumber As String) As String
        Dim strError As String = String.Empty
        Dim strMappedTable As String = String.Empty
        Dim drRow As DataRow = Nothing

        ' ltAccessories is assigned last in InitializeDataTables, so it stays Nothing after any
        ' load failure and the next call retries the whole load.
        If ltAccessories Is Nothing Then
            InitializeDataTables(strError)
            If Not strError = String.Empty Then
                Return strError
            End If
        End If

        For Each ltCurrent As SwLookupTable In New SwLookupTable() {ltValveAssemblies, ltValves, ltActuators, ltPipingParts, ltAccessories}
            ' Items 1 and 2 of CustomProperties are the key column and the tag, added in that
            ' order by InitializeDataTables.
            drRow = ltCurrent.FindRowCaseInsensitive(ltCurrent.CustomProperties.Item(1).ToString, strPartNumber, strError)
            If Not drRow Is Nothing Then
                strMappedTable = ltCurrent.CustomProperties.Item(2).ToString

                Select Case strMappedTable
                    Case "ValveAssemblies"
                        ' An assembly's type comes from its valve body. The assembly row's
                        ' ValveMfgPartNumber is looked up in the valve bodies, and that body's
                        ' ValveBodyStyle builds a translation key, so style 3 gives
                        ' "ValveBodyStyle-3-ShortText".
                        Dim drRowValve As DataRow = ltValves.FindRowCaseInsensitive("MfgPartNumber", SwDataRow.GetStringValue(drRow, "ValveMfgPartNumber"), strError)
                        If Not strError = String.Empty Then
                            Return strError
                        Else
                            Return DalvirixTextTranslations.GetText("ValveBodyStyle-" & CStr(SwDataRow.GetIntegerValue(drRowValve, "ValveBodyStyle")) & "-ShortText")
                        End If
                    ' Actuator rows and valve body rows both map their ActuatorDamperPreselect
                    ' integer to display text through a lookup table for the current region.
                    Case "Actuators", "ValveBodies"
                        Dim lutActuatorTable As LookUpTable = LookUpTableDictionary.FindLookUpTable("ActuatorDamperPreselect", DalvirixGlobals.Current.Region)
                        Dim luvActuatorDisplayName As LookUpValue = lutActuatorTable.FindByValue(SwDataRow.GetIntegerValue(drRow, "ActuatorDamperPreselect"))
                        Return luvActuatorDisplayName.DisplayText
                    Case "PipingParts"
                        Return SwDataRow.GetStringValue(drRow, "PartType")
                    Case "Accessories"
                        Return SwDataRow.GetStringValue(drRow, "ProductType")
                    Case Else
                        Return String.Empty
                End Select

            End If
        Next

        Return String.Empty

    End Function

    ''' <summary>
    ''' Loads the five tables in a fixed order and stops at the first query that sets strError,
    ''' leaving that table and all later ones unassigned. Each lookup gets its key column, which
    ''' differs per table, and the tag that GetProductType switches on.
    ''' </summary>
    Private Sub InitializeDataTables(ByRef strError As String)
        Dim strSQL As String
        Dim strPrimaryKey As String

        strSQL = "SELECT * FROM ValveAssemblies"
        dtValveAssemblies = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, strError)
        If Not strError = String.Empty Then
            Return
        Else
            ltValveAssemblies = New SwLookupTable(dtValveAssemblies)
            strPrimaryKey = "AssemblyMfgPartNumber"
            ltValveAssemblies.CustomProperties.Add(strPrimaryKey)
            ltValveAssemblies.CustomProperties.Add("ValveAssemblies")
        End If

        strSQL = "SELECT * FROM ValveBodies"
        dtValves = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, strError)
        If Not strError = String.Empty Then
            Return
        Else
            ltValves = New SwLookupTable(dtValves)
            strPrimaryKey = "MfgPartNumber"
            ltValves.CustomProperties.Add(strPrimaryKey)
            ltValves.CustomProperties.Add("ValveBodies")
        End If

        strSQL = "SELECT * FROM Actuators"
        dtActuators = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, strError)
        If Not strError = String.Empty Then
            Return
        Else
            ltActuators = New SwLookupTable(dtActuators)
            strPrimaryKey = "MfgPartNumber"
            ltActuators.CustomProperties.Add(strPrimaryKey)
            ltActuators.CustomProperties.Add("Actuators")
        End If

        strSQL = "SELECT * FROM PipingParts"
        dtPipingParts = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, strError)
        If Not strError = String.Empty Then
            Return
        Else
            ltPipingParts = New SwLookupTable(dtPipingParts)
            strPrimaryKey = "PartNumber"
            ltPipingParts.CustomProperties.Add(strPrimaryKey)
            ltPipingParts.CustomProperties.Add("PipingParts")
        End If

        strSQL = "SELECT * FROM Accessories"
        dtAccessories = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSQL, strError)
        If Not strError = String.Empty Then
            Return
        Else
            ltAccessories = New SwLookupTable(dtAccessories)
            strPrimaryKey = "MfgPartNumber"
            ltAccessories.CustomProperties.Add(strPrimaryKey)
            ltAccessories.CustomProperties.Add("Accessories")
        End If

    End Sub

End Class

''' <summary>
''' Plain holder for a medium and a type; the parameterless constructor leaves both fields Nothing.
''' </summary>
Public Class SensorParameters
    Public SelectedMedium As String
    Public SelectedType As String
    Public Sub New()

    End Sub

    Public Sub New(ByVal strMedium As String, ByVal strType As String)
        SelectedMedium = strMedium
        SelectedType = strType
    End Sub
End Class
