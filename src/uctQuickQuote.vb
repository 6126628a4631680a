' Shows a searchable grid of quick-quote parts that the user can add to a schedule or use to
' replace an existing schedule row. Initialize builds the grid columns and loads one DataTable
' into a DataView. Every later change to the visible rows goes through RefilterDataGridView, which
' ANDs an optional PartType base filter with the words in the keyword box. Adding, by button or
' double-click, passes the selected row to the schedule manager. EditScheduleRow works out which
' lookup table a schedule row came from, narrows the grid to that part type, selects the matching
' part and remembers the schedule row so Update can replace it. EnableDisableControls is rerun
' after these steps to keep the buttons in line with the selection, the filter and the remembered
' row.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Windows.Forms
Imports Aldenor.Data

Public Class uctQuickQuote
    Inherits DalvirixPartSelector

    ''' <summary>
    ''' View over the table loaded by LoadDataGrid. It stays Nothing if loading fails, which makes
    ''' RefilterDataGridView do nothing. Its RowFilter is the one place the grid's visible rows are
    ''' narrowed.
    ''' </summary>
    Private vwQuickQuoteView As DataView
    ''' <summary>
    ''' Schedule row chosen by EditScheduleRow. It is set only between a successful edit lookup and
    ''' the next Update click or Initialize, and it alone enables the Update button.
    ''' </summary>
    Private drSRow As ScheduleRow

    Public Overrides ReadOnly Property PartSelectionType As DalvirixPartSelectionType
        Get
            Return DalvirixPartSelectionType.QuickQuote
        End Get
    End Property

    Public Overrides Sub Initialize(ByVal formValveSizer As IValveSizerForm, ByVal scheduleManager As uctDalvirixSchedule)
        MyBase.Initialize(formValveSizer, scheduleManager)
        Dim strError As String = String.Empty
        ' Clears any row left from an earlier edit so Update starts disabled.
        Me.drSRow = Nothing

        InitializeQuickQuoteGrid()
        strError = LoadDataGrid()

        SwMessageBox.ShowError(strError)
    End Sub

    Private Sub InitializeQuickQuoteGrid()
        'Configure the Grid Columns
        Me.dgvQuickQuote.AutoGenerateColumns = False
        Me.dgvQuickQuote.Columns.Clear()
        ' RefilterDataGridView looks up PartNumber, ValveBodyStyle and MfgPartNumber by these same
        ' names, so renaming a column here means changing it there too.
        Dim colInit As New SwDataGridView.SwDataGridViewColumnInitializer(Me.dgvQuickQuote)
        colInit.AddColumnString("PartNumber", DalvirixTextTranslations.GetText("colPartNumber", ""), DataGridViewContentAlignment.MiddleLeft, -1)
        colInit.AddColumnString("PartType", DalvirixTextTranslations.GetText("colPartTypeId", ""), DataGridViewContentAlignment.MiddleLeft, -1)
        colInit.AddColumnString("Description", DalvirixTextTranslations.GetText("colDescription", ""), DataGridViewContentAlignment.MiddleLeft, 200)
        colInit.AddColumnString("ValveBodySize", DalvirixTextTranslations.GetText("colBodySize", ""), DataGridViewContentAlignment.MiddleLeft, -1)
        colInit.AddColumnString("ValvePattern", DalvirixTextTranslations.GetText("colFlowPattern", ""), DataGridViewContentAlignment.MiddleLeft, 130)
        colInit.AddColumnString("ValveCvRating", "Cv Rating", DataGridViewContentAlignment.MiddleLeft, -1)
        colInit.AddColumnString("ActuatorValveCloseOff", DalvirixTextTranslations.GetText("lblCloseOffPressure", ""), DataGridViewContentAlignment.MiddleLeft, -1)
        colInit.AddColumnString("ActuatorFailSafe", DalvirixTextTranslations.GetText("colFailSafe", ""), DataGridViewContentAlignment.MiddleLeft, -1)
        colInit.AddColumnString("ActuatorSignalRange", DalvirixTextTranslations.GetText("colControlInput", ""), DataGridViewContentAlignment.MiddleLeft, -1)
        colInit.AddColumnString("PowerSupplyType", DalvirixTextTranslations.GetText("colPowerSupply", ""), DataGridViewContentAlignment.MiddleLeft, 120)
        colInit.AddColumnString("ActuatorAuxSwitches", DalvirixTextTranslations.GetText("colAuxSwitch", ""), DataGridViewContentAlignment.MiddleLeft, -1)
        colInit.AddColumnString("ActuatorNemaRating", DalvirixTextTranslations.GetText("colEnclosure", ""), DataGridViewContentAlignment.MiddleLeft, -1)
        colInit.AddColumnCurrency("ListPrice", DalvirixTextTranslations.GetText("colListPrice", ""), -1, 2)
        colInit.AddColumnDouble("Multiplier", DalvirixTextTranslations.GetText("grpDiscountRates", ""), -1, "")
        ' ValveBodyStyle and MfgPartNumber get columns, but RefilterDataGridView hides both after
        ' every rebind.
        colInit.AddColumnInteger("ValveBodyStyle", "Valve Body Style", -1)
        colInit.AddColumnString("MfgPartNumber", "Mfg Part Number", DataGridViewContentAlignment.MiddleLeft, -1)

        Me.btnQuickQuoteAdd.Text = DalvirixTextTranslations.GetText("btnAddToSchedule", "")
        Me.btnUpdate.Text = DalvirixTextTranslations.GetText("btnUpdateSchedule", "")
    End Sub

    Private Function LoadDataGrid() As String
        Dim strError As String = String.Empty
        Dim dtQuickQuote As DataTable = QuickQuoteQueries.GetQuickQuoteDataTable(strError)

        ' On a query error the view is left Nothing, so the grid stays empty.
        If strError <> String.Empty Then Return strError

        Me.vwQuickQuoteView = New DataView(dtQuickQuote)
        ' Shows every row that matches the current keywords, with no base filter.
        RefilterDataGridView(String.Empty)

        Return strError
    End Function

    ''' <summary>
    ''' Add needs a selected grid row, and Update needs a row remembered by EditScheduleRow. Clear
    ''' needs an active RowFilter, whether it comes from keywords or from a PartType base filter.
    ''' </summary>
    Private Sub EnableDisableControls()
        Me.btnQuickQuoteAdd.Enabled = (SwDataGridView.SelectedRowIndex(Me.dgvQuickQuote) > -1)
        Me.btnUpdate.Enabled = (Me.drSRow IsNot Nothing)
        Me.btnClear.Enabled = (Me.vwQuickQuoteView IsNot Nothing AndAlso Me.vwQuickQuoteView.RowFilter <> String.Empty)
    End Sub

    ''' <summary>
    ''' Builds the RowFilter from the caller's base filter (such as PartType = 'X' from
    ''' EditScheduleRow, or empty) ANDed with one clause per keyword. Every word must therefore
    ''' appear in at least one of the ten searched columns. Then rebinds and reformats the grid.
    ''' </summary>
    Private Sub RefilterDataGridView(ByVal strFilter As String)
        If vwQuickQuoteView Is Nothing Then Return

        ' Repeated spaces leave empty pieces, which the Trim and the empty check skip.
        Dim words As String() = Me.txtKeywords.Text.Split(New Char() {" "c})
        Dim search As String = String.Empty
        For Each word As String In words
            word = word.Trim()
            If word <> "" Then
                ' Brackets are escaped first, so [ becomes [[] and ] becomes []]. Doing this after
                ' the % and * steps would escape the brackets those steps add.
                word = Regex.Replace(word, "[\[\]]", "[$0]")
                ' % and * are LIKE wildcards in DataView filters, so wrapping them in brackets
                ' makes them match literally; 50% becomes 50[%].
                If word.Contains("%") Then
                    word = word.Replace("%", "[%]")
                End If

                If word.Contains("*") Then
                    word = word.Replace("*", "[*]")
                End If
                If word.Contains("'") Then
                    word = word.Replace("'", "''") '' For EmbeddedSingleQuotes.
                End If
                If search <> "" Then
                    search = search + " AND "
                End If
                ' For example, the keywords 2 way give (PartNumber LIKE '%2%' OR ...) AND
                ' (PartNumber LIKE '%way%' OR ...). The Cv rating, close-off, price and multiplier
                ' columns are not searched.
                search = search + String.Format("(PartNumber LIKE '%{0}%' OR Description LIKE '%{0}%' OR PartType LIKE '%{0}%' OR ValveBodySize LIKE '%{0}%' OR ValvePattern LIKE '%{0}%' OR ActuatorFailSafe LIKE '%{0}%' OR ActuatorSignalRange LIKE '%{0}%' OR PowerSupplyType LIKE '%{0}%' OR ActuatorAuxSwitches LIKE '%{0}%' OR ActuatorNemaRating LIKE '%{0}%')", word)

            End If
        Next
        If (search <> String.Empty) Then
            ' An empty search leaves the base filter unchanged, and an empty base filter gets no
            ' leading AND.
            If strFilter <> String.Empty Then strFilter += " AND "
            strFilter += search
        End If

        vwQuickQuoteView.RowFilter = strFilter
        ' The DataSource is reassigned on each refilter, and the column width, hidden columns and
        ' sort modes are set again after formatting.
        Me.dgvQuickQuote.DataSource = vwQuickQuoteView
        SwDataGridView.FormatForReadOnlyTable(Me.dgvQuickQuote, False, True)
        Me.dgvQuickQuote.Columns("PartNumber").Width = 200
        Me.dgvQuickQuote.Columns("ValveBodyStyle").Visible = False
        Me.dgvQuickQuote.Columns("MfgPartNumber").Visible = False

        For Each col As DataGridViewColumn In dgvQuickQuote.Columns
            col.SortMode = DataGridViewColumnSortMode.Automatic
        Next

        EnableDisableControls()
    End Sub

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnQuickQuoteAdd.Click
        Dim strError As String = String.Empty

        ' The Add button and double-click share AddRow. With no selected row, AddRow returns an
        ' empty error and nothing is added.
        Dim rowSelected As DataRow = SwDataGridView.SelectedDataRow(Me.dgvQuickQuote)
        strError = AddRow(rowSelected)
        SwMessageBox.ShowError(strError)
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        ' The explicit refilter below also drops a PartType base filter when the box was already
        ' empty.
        Me.txtKeywords.Text = String.Empty
        RefilterDataGridView(String.Empty)
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' Replaces the remembered schedule row with the selected part, then forgets it so Update
        ' stays disabled until EditScheduleRow runs again.
        ScheduleManager.UpdateQuickQuote(SwDataGridView.SelectedDataRow(dgvQuickQuote), drSRow)
        drSRow = Nothing
        EnableDisableControls()
    End Sub

    Private Sub dgvQuickQuote_DoubleClick(sender As System.Object, e As System.EventArgs) Handles dgvQuickQuote.DoubleClick
        Dim strError = String.Empty

        Dim rowSelected As DataRow = SwDataGridView.SelectedDataRow(Me.dgvQuickQuote)
        strError = AddRow(rowSelected)
        SwMessageBox.ShowError(strError)
    End Sub

    Private Sub dgvQuickQuote_MouseClick(sender As Object, e As MouseEventArgs) Handles dgvQuickQuote.MouseClick
        ' Mouse selection is what turns the Add button on.
        EnableDisableControls()
    End Sub

    Private Sub txtKeywords_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtKeywords.TextChanged
        Dim strFilter As String = String.Empty
        ' Typing always refilters with an empty base filter, so a PartType narrowing from
        ' EditScheduleRow is dropped at the first keystroke.
        RefilterDataGridView(strFilter)
    End Sub

    Private Function AddRow(ByVal drRow As DataRow) As String
        Dim strError As String = String.Empty
        ' A Nothing row, as when no grid row is selected, returns an empty string without calling
        ' the schedule manager.
        If drRow Is Nothing Then Return strError

        ' The manager reports failure through strError, and whatever it leaves there is the
        ' result.
        ScheduleManager.AddQuickQuoteToSchedule(drRow, strError, 0)

        If strError <> String.Empty Then
            Return strError
        End If

        Return strError
    End Function

    ''' <summary>
    ''' Loads the lookup tables and resolves which table the schedule row came from. It finds the
    ''' row's lookup record, narrows the grid to that record's part type and selects the matching
    ''' part. Any failed step returns early without remembering sRow, so Update stays disabled.
    ''' </summary>
    Public Overrides Sub EditScheduleRow(sRow As ScheduleRow)
        Dim results As Dictionary(Of String, SwLookupTable)
        Dim strError As String = String.Empty
        results = QuickQuoteQueries.LoadQuickQuoteLookupTables(strError)
        Dim saveScrollHeight As Integer = Me.dgvQuickQuote.FirstDisplayedScrollingRowIndex()

        Dim strTableName = GetTableName(sRow, results)
        If strTableName = String.Empty Then Return
        Dim luTable As SwLookupTable = Nothing
        If Not results.TryGetValue(strTableName, luTable) Then Return

        Dim column As String = String.Empty
        Dim dataColumn As String = String.Empty
        ' column is the lookup-table column searched, and dataColumn is the schedule-row field
        ' that supplies the value. For example, an actuator is found where the lookup's
        ' MfgPartNumber equals the schedule row's ActuatorMfgPartNumber.
        Select Case strTableName
            Case "Accessories"
                column = "MfgPartNumber"
                dataColumn = "MarketDescription"
                Exit Select
            Case "Actuators"
                column = "MfgPartNumber"
                dataColumn = "ActuatorMfgPartNumber"
                Exit Select
            Case "PipingParts"
                column = "PartNumber"
                dataColumn = "MarketDescription"
                Exit Select
            Case "ValveAssemblies"
                column = "AssemblyMfgPartNumber"
                dataColumn = "MarketDescription"
                Exit Select
            Case Else
                Return
        End Select
        Dim row As DataRow = luTable.FindRow(column, SwDataRow.GetStringValue(sRow.Row, dataColumn, "", ""), strError)
        If strError <> String.Empty Then Return
        If row Is Nothing Then Return
        ' The base filter built here is still ANDed with any keywords in the box.
        Dim filter As String = "PartType = '{0}'"
        Select Case strTableName
            Case "Actuators"
                ' The actuator's ActuatorDamperPreselect integer (0 when missing) indexes the
                ' region's lookup table, and that entry's display text is the PartType to filter
                ' on.
                Dim damperPreselectLuTable As LookUpTable = LookUpTableDictionary.FindLookUpTable("ActuatorDamperPreselect", DalvirixGlobals.Current.Region)
                '' Called ValveTypeId on Quick Quote but stored as DamperPreselect in DB
                Dim valveType As LookUpValue = damperPreselectLuTable(SwDataRow.GetIntegerValue(row, "ActuatorDamperPreselect", 0, 0))
                RefilterDataGridView(String.Format(filter, valveType.DisplayText))
                ' Actuators are selected by ActuatorMfgPartNumber. The other tables select by
                ' MarketDescription, which must equal the grid's PartNumber.
                SwDataGridView.SelectRow(Me.dgvQuickQuote, "PartNumber", sRow.ActuatorMfgPartNumber)
                Exit Select
            Case "Accessories"
                RefilterDataGridView(String.Format(filter, SwDataRow.GetStringValue(row, "ProductType", "", "")))
                SwDataGridView.SelectRow(Me.dgvQuickQuote, "PartNumber", SwDataRow.GetStringValue(sRow.Row, "MarketDescription", "", ""))
                Exit Select
            Case "PipingParts"
                RefilterDataGridView(String.Format(filter, SwDataRow.GetStringValue(row, "PartType", "", "")))
                SwDataGridView.SelectRow(Me.dgvQuickQuote, "PartNumber", SwDataRow.GetStringValue(sRow.Row, "MarketDescription", "", ""))
            Case "ValveAssemblies"
                ' The assembly row gives only a valve part number, so the body style comes from
                ' the ValveBodies row matched case-insensitively on MfgPartNumber.
                Dim strQuery As String = "SELECT * FROM ValveBodies"
                Dim dataTable As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strQuery, strError)
                If strError <> String.Empty Then Return
                Dim luTable_valves As New SwLookupTable(dataTable)
                Dim row_valves = luTable_valves.FindRowCaseInsensitive("MfgPartNumber", SwDataRow.GetStringValue(row, "ValveMfgPartNumber", "", ""), strError)
                If strError <> String.Empty Then Return
                ' Body style 3, for example, is looked up as the translation key
                ' ValveBodyStyle-3-ShortText, and that text becomes the PartType filter.
                RefilterDataGridView(String.Format(filter, DalvirixTextTranslations.GetText("ValveBodyStyle-" & SwDataRow.GetIntegerValue(row_valves, "ValveBodyStyle", 0, 0) & "-ShortText", "")))
                SwDataGridView.SelectRow(Me.dgvQuickQuote, "PartNumber", SwDataRow.GetStringValue(sRow.Row, "MarketDescription", "", ""))
                Exit Select
            Case Else
                Return
        End Select
        ' If the part is not in the filtered grid, nothing is remembered. Otherwise the selected
        ' row is scrolled to the top.
        If Me.dgvQuickQuote.SelectedRows.Count = 0 Then Return
        Me.dgvQuickQuote.FirstDisplayedScrollingRowIndex = Me.dgvQuickQuote.SelectedRows(0).Index

        Me.drSRow = sRow
        EnableDisableControls()
    End Sub

    ''' <summary>
    ''' Prefers the TableName of the first DataRow nested in a field of the schedule row. When there
    ''' is none, or it is empty, it searches the lookup tables for the row's part number.
    ''' </summary>
    Private Function GetTableName(ByVal sRow As ScheduleRow, luTables As Dictionary(Of String, SwLookupTable)) As String
        Dim strTableName As String = String.Empty
        Dim row As DataRow = GetDataRow(sRow)
        If row IsNot Nothing Then
            strTableName = SwDataRow.GetStringValue(row, "TableName", "", "")

            If strTableName <> String.Empty Then Return strTableName
        End If

        strTableName = FindFromPartNumber(sRow, luTables)


        Return strTableName
    End Function

    ''' <summary>
    ''' An empty string stays empty, and MBV, Iso_Valve, Hose, Union and Strainer map to
    ''' PipingParts. The three listed table names pass through unchanged, and any other value maps
    ''' to Accessories.
    ''' </summary>
    Private Function FindTableNameFromPartType(ByVal strPartType As String) As String
        Dim strTableName As String = strPartType

        Select Case strTableName
            Case String.Empty
                Exit Select
            Case "MBV", "Iso_Valve", "Hose", "Union", "Strainer"
                strTableName = "PipingParts"
                Exit Select
            Case "PipingParts", "Actuators", "ValveAssemblies"
                Exit Select
            Case Else
                strTableName = "Accessories"
                Exit Select
        End Select

        Return strTableName
    End Function

    ''' <summary>
    ''' Tries the tables in a fixed order and returns the first one with a substring match, or an
    ''' empty string. A value found in both PipingParts and Actuators therefore resolves to
    ''' PipingParts. ValveAssemblies is checked across three columns at once.
    ''' </summary>
    Private Function FindFromPartNumber(ByVal sRow As ScheduleRow, luTables As Dictionary(Of String, SwLookupTable)) As String
        Dim strTableName As String = String.Empty
        Dim searchItem As String = GetSearchItem(sRow)
        Dim searchColumn As String = String.Empty

        Dim arAllTables() As String = {"PipingParts", "ValveAssemblies", "Accessories", "Actuators"}

        For Each strLoopingTableName As String In arAllTables
            Select Case strLoopingTableName
                Case "Accessories", "Actuators"
                    searchColumn = "MfgPartNumber"
                    Exit Select
                Case "PipingParts"
                    searchColumn = "PartNumber"
                    Exit Select
                Case "ValveAssemblies"
                    searchColumn = "AssemblyMfgPartNumber,ValveMfgPartNumber,ActuatorMfgPartNumber"
                    Exit Select
            End Select

            If IsPartInTable(strLoopingTableName, searchItem, searchColumn, luTables) Then
                strTableName = strLoopingTableName
                Exit For
            End If
        Next

        Return strTableName
    End Function

    ''' <summary>
    ''' Indexing the dictionary directly needs strTableName to be one of its keys. Any row matched
    ''' by the LIKE clause counts as found.
    ''' </summary>
    Private Function IsPartInTable(ByVal strTableName As String, ByVal strSearchString As String, ByVal strSearchColumns As String, luTables As Dictionary(Of String, SwLookupTable)) As Boolean
        Dim blnFound As Boolean = False
        Dim whereClause As String = BuildWhereClause(strSearchString, strSearchColumns)

        Dim luTableDt As DataTable = luTables(strTableName).DataTable


        If luTableDt Is Nothing Then Return blnFound
        Dim rows As DataRow() = luTableDt.Select(whereClause)
        If rows IsNot Nothing AndAlso rows.Length > 0 Then
            blnFound = True
        End If
        Return blnFound
    End Function

    ''' <summary>
    ''' A comma-separated list ORs one LIKE per column; A,B with x gives A LIKE '%x%' OR B LIKE
    ''' '%x%'. An empty or Nothing search string yields '%%', which matches any non-null value.
    ''' </summary>
    Private Function BuildWhereClause(ByVal strSearchString As String, ByVal strSearchColumns As String) As String
        Dim strWhereClause As String = String.Empty

        If strSearchString IsNot Nothing Then
            strSearchString = strSearchString.Replace("%", "[%]").Replace("*", "[*]").Replace("'", "''")
        End If

        If strSearchColumns.Contains(",") Then
            Dim arColumns() As String = strSearchColumns.Split(","c)

            For Each strColumn As String In arColumns
                If strWhereClause <> String.Empty Then strWhereClause += " OR "
                strWhereClause += String.Format("{0} LIKE '%{1}%'", strColumn, strSearchString)
            Next
        Else
            strWhereClause = String.Format("{0} LIKE '%{1}%'", strSearchColumns, strSearchString)
        End If

        Return strWhereClause
    End Function

    ''' <summary>
    ''' VB's &lt;&gt; treats Nothing as equal to an empty string, so a Nothing ActuatorMfgPartNumber
    ''' also falls back to MarketDescription.
    ''' </summary>
    Private Function GetSearchItem(ByVal sRow As ScheduleRow) As String
        Dim strSearchString = sRow.ActuatorMfgPartNumber
        If strSearchString <> String.Empty Then
        Else
            strSearchString = SwDataRow.GetStringValue(sRow.Row, "MarketDescription", "", "")
        End If
        Return strSearchString
    End Function

    ''' <summary>
    ''' Returns the first field of the schedule row that holds a DataRow, or Nothing. Any field
    ''' whose cast or index throws is caught as Nothing, and the loop moves on.
    ''' </summary>
    Private Function GetDataRow(ByVal sRow As ScheduleRow) As DataRow
        Dim row As DataRow = Nothing
        Dim drCurrentItem As DataRow = sRow.Row
        If drCurrentItem Is Nothing Then Return row
        For idx As Integer = 0 To drCurrentItem.ItemArray.Length
            Try
                row = CType(drCurrentItem(idx), DataRow)
            Catch
                row = Nothing
            End Try

            If row Is Nothing Then Continue For
            Exit For
        Next
        Return row
    End Function

    Private Sub dgvQuickQuote_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvQuickQuote.CellFormatting
        ' Header cells have RowIndex -1 and are skipped.
        If e.RowIndex < 0 Then Return

        Dim column As DataGridViewColumn = dgvQuickQuote.Columns(e.ColumnIndex)
        ' Only a column bound to Datasheet is rewritten, showing the PDF name taken from the
        ' stored link instead of the link itself.
        Select Case column.DataPropertyName
            Case "Datasheet"
                e.Value = PdfFileList.PdfNameFromLink(e.Value.ToString)
                Exit Select

        End Select
    End Sub
End Class
