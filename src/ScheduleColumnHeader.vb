''' <summary>
''' Builds a description of one schedule grid column from a settings DataRow and turns it into a
''' configured DataGridViewColumn. The DataRow constructor reads the column id, header text, data
''' source and flags. Two bit sets record which schedule tables and which column sets the column
''' belongs to, and DisplayHeader and HasScheduleTable test them. GetDgvHeader picks the header text
''' through GetHeaderText and tags the new grid column with a Clone of this header.
''' </summary>
Public Class ScheduleColumnHeader
	Inherits Object

	Private mvarEuHeaderText As String
	Public Property Id As Integer
	Public Property ColumnId As String = String.Empty
	Public Property DisplayText As String = String.Empty
	Public Property FormatString As String = String.Empty

	Public Property AllowEdit As Boolean
	Public Property Datasource As String = String.Empty
	Public Property Sets As ScheduleColumnSets
	Public Property ScheduleTables As ScheduleTableName
	Public Property Alignment As DataGridViewContentAlignment
	Public Property DataGridColumnType As String = String.Empty
	Public Property Checked As Boolean
	Public Property Hidden As Boolean

	Public Property UseCustomName As Boolean
	Public Property CustomName As String = String.Empty

	Public Sub New(ByVal dr As DataRow)
		Me.ColumnId = Aldenor.Data.SwDataRow.GetStringValue(dr, "ColumnId", "", "")
		' Header text falls back in order: the translation for ColumnId, then the row's EU field,
		' then its Default field. An empty result at any step moves on to the next source.
		Dim sHeader As String = DalvirixTextTranslations.GetText(Me.ColumnId, "")
		If sHeader = String.Empty Then
			sHeader = Aldenor.Data.SwDataRow.GetStringValue(dr, "EU", "", "")

			If sHeader = String.Empty Then
				sHeader = Aldenor.Data.SwDataRow.GetStringValue(dr, "Default", "", "")

			End If

		End If
		Me.DisplayText = sHeader
		Me.Datasource = Aldenor.Data.SwDataRow.GetStringValue(dr, "Datasource", "", "")

		' Table flags are ORed onto this start value, one for each boolean field that is true in
		' the row. For example, a row with Water and Piping true ends up holding both bits.
		Me.ScheduleTables = ScheduleTableName.Unknown

		If Aldenor.Data.SwDataRow.GetBooleanValue(dr, "Water", False, False) Then
			Me.ScheduleTables = Me.ScheduleTables Or ScheduleTableName.Water

		End If

		If Aldenor.Data.SwDataRow.GetBooleanValue(dr, "Steam", False, False) Then
			Me.ScheduleTables = Me.ScheduleTables Or ScheduleTableName.Steam

		End If

		If Aldenor.Data.SwDataRow.GetBooleanValue(dr, "PressureIndependent", False, False) Then
			Me.ScheduleTables = Me.ScheduleTables Or ScheduleTableName.PressureIndependent

		End If

		If Aldenor.Data.SwDataRow.GetBooleanValue(dr, "DamperActuator", False, False) Then
			Me.ScheduleTables = Me.ScheduleTables Or ScheduleTableName.DamperActuator

		End If

		If Aldenor.Data.SwDataRow.GetBooleanValue(dr, "Retrofit", False, False) Then
			Me.ScheduleTables = Me.ScheduleTables Or ScheduleTableName.Retrofit

		End If

		If Aldenor.Data.SwDataRow.GetBooleanValue(dr, "Piping", False, False) Then
			Me.ScheduleTables = Me.ScheduleTables Or ScheduleTableName.Piping

		End If

		If Aldenor.Data.SwDataRow.GetBooleanValue(dr, "Sensors", False, False) Then
			Me.ScheduleTables = Me.ScheduleTables Or ScheduleTableName.Sensors

		End If

		' Sets starts at Custom, and Technical or Ordering are ORed on from the row.
		Me.Sets = ScheduleColumnSets.Custom

		If Aldenor.Data.SwDataRow.GetBooleanValue(dr, "Technical", False, False) Then
			Me.Sets = Me.Sets Or ScheduleColumnSets.Technical

		End If

		If Aldenor.Data.SwDataRow.GetBooleanValue(dr, "Ordering", False, False) Then
			Me.Sets = Me.Sets Or ScheduleColumnSets.Ordering

		End If

		' This constructor never sets DataGridColumnType, so it stays empty and GetDgvHeader falls
		' to its text box branch.
		Me.AllowEdit = Aldenor.Data.SwDataRow.GetBooleanValue(dr, "AllowEdit", False, False)
		Me.Hidden = Aldenor.Data.SwDataRow.GetBooleanValue(dr, "Hidden", False, False)
		Me.FormatString = Aldenor.Data.SwDataRow.GetStringValue(dr, "FormatString", "", "")

	End Sub

	Public Sub New()
		Me.DataGridColumnType = "TextColumn"

	End Sub

	''' <summary>
	''' True only when every table bit asked for is present and every set bit in intSet is also in
	''' Sets.
	''' </summary>
	Public Function DisplayHeader(ByVal intScheduleTableName As ScheduleTableName, intSet As ScheduleColumnSets) As Boolean
		Return Me.HasScheduleTable(intScheduleTableName) AndAlso
			(Me.Sets And intSet) = intSet

	End Function

	Public Function GetHeaderText() As String
		' A custom name is used only when it is switched on and not empty. Otherwise the
		' translated DisplayText is returned.
		If Me.UseCustomName Then
			If Me.CustomName <> String.Empty Then
				Return Me.CustomName

			End If

		End If

		Return Me.DisplayText

	End Function

	Public Function GetDgvHeader() As DataGridViewColumn
		Dim dgvHeader As DataGridViewColumn
		' Any type string not listed here, including the empty one, gives a text box column.
		Select Case Me.DataGridColumnType
			Case "Column"
				dgvHeader = New DataGridViewColumn

			Case "TextColumn"
				dgvHeader = New DataGridViewTextBoxColumn

			Case "ComboBoxColumn"
				dgvHeader = New DataGridViewComboBoxColumn

			Case Else
				dgvHeader = New DataGridViewTextBoxColumn

		End Select

		Dim headerText As String = Me.GetHeaderText

		' The test ignores case, but only the spellings Ft2 and ft2 are replaced with ft followed
		' by a superscript two.
		If headerText.ToLower.Contains("ft2") Then
			headerText = headerText.Replace("Ft2", "ft" & Chr(178)).Replace("ft2", "ft" & Chr(178))

		End If

		dgvHeader.HeaderCell.Style.WrapMode = DataGridViewTriState.True

		dgvHeader.HeaderText = headerText
		dgvHeader.DataPropertyName = Me.Datasource
		dgvHeader.DataPropertyName = Me.Datasource
		dgvHeader.ReadOnly = Not Me.AllowEdit
		' The grid column is named after its data source, so the Pos check below matches on
		' Datasource.
		dgvHeader.Name = Me.Datasource

		' The column holds its own copy, so later changes to this header's fields do not change
		' the tagged object.
		dgvHeader.Tag = Me.Clone
		dgvHeader.DefaultCellStyle.Alignment = Me.Alignment
		dgvHeader.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

		If dgvHeader.Name = "Pos" Then
			' Pos is not sorted by the grid on a header click; any sorting must be done by code.
			dgvHeader.SortMode = DataGridViewColumnSortMode.Programmatic

		Else
			dgvHeader.SortMode = DataGridViewColumnSortMode.Automatic

		End If

		If Not dgvHeader.ReadOnly Then
			' Editable columns are shown with a light green background.
			dgvHeader.DefaultCellStyle.BackColor = Color.LightGreen
		End If
		If Me.FormatString <> String.Empty Then
			dgvHeader.DefaultCellStyle.Format = Me.FormatString

		End If

		Return dgvHeader

	End Function

	Public Function HasScheduleTable(ByVal intScheduleTableName As ScheduleTableName) As Boolean
		' All bits of the argument must be set. If ScheduleTables holds Water Or Steam, Water
		' alone gives True, but Water Or Piping gives False.
		Return (Me.ScheduleTables And intScheduleTableName) = intScheduleTableName
	End Function

	Public Overrides Function ToString() As String
		If Me.UseCustomName AndAlso Me.CustomName <> String.Empty Then
			' A custom name is shown with the standard text in brackets, as "Flow (Flow rate)".
			Return Me.CustomName & " (" & Me.DisplayText & ")"
		Else
			Return Me.DisplayText
		End If
	End Function

	Public Function Clone() As ScheduleColumnHeader
		' The parameterless constructor sets the type to TextColumn, and the copy then overwrites
		' it with this header's value.
		Dim row As New ScheduleColumnHeader()
		row.Alignment = Me.Alignment
		row.AllowEdit = Me.AllowEdit
		row.ScheduleTables = Me.ScheduleTables
		row.ColumnId = Me.ColumnId
		row.DataGridColumnType = Me.DataGridColumnType
		row.Datasource = Me.Datasource
		row.DisplayText = Me.DisplayText
		row.FormatString = Me.FormatString
		row.Id = Me.Id
		row.Sets = Me.Sets
		row.UseCustomName = Me.UseCustomName
		row.CustomName = Me.CustomName

		Return row

	End Function

End Class
