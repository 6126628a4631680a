' Loads the replacement products for one competitor part number into a DataView, then lets callers
' filter and sort that view. LoadReplacementTable must run first: it builds the query, fills in
' derived columns on each row and resets the stored filter. SetReplacementFilter and SetSorting
' then act on the view it created. The view is Nothing when there are no replacements or the query
' fails.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Aldenor.Data

Public Class RetrofitReplacementTable
	Inherits DalvirixTable

	Public Property ReplacementTableFilter As String
	Public Property ReplacementTableDataView As DataView

	Public Sub New()
		ReplacementTableDataView = Nothing
	End Sub

	Public Sub LoadReplacementTable(strCompetitorPartNumber As String)
		Dim strReplacement As String = RetrofitCompetitorTable.GetListOfReplacementParts(strCompetitorPartNumber)
		If String.IsNullOrEmpty(strReplacement) Then
			ReplacementTableDataView = Nothing
			Exit Sub
		End If
		' Quotes are doubled before the split so each part number becomes its own SQL literal; for
		' example A;B'C becomes ('A','B''C').
		strReplacement = "('" & strReplacement.Replace("'", "''").Replace(";", "','") & "')"

		Dim command As String = "SELECT * FROM RetrofitReplacementProducts " _
								& "LEFT JOIN RetrofitRelationships ON " _
								& "RetrofitReplacementProducts.MfgPartNumber = RetrofitRelationships.PartNumberReplacement " _
								& "WHERE MfgPartNumber IN " & strReplacement _
								& " and RetrofitRelationships.PartNumberCompetitor = '" & Replace(strCompetitorPartNumber, "'", "''") & "'"

		Dim strErrorMessage As String = String.Empty
		Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(command, "RetrofitReplacementProducts", strErrorMessage)

		If dt Is Nothing Then
			DalvirixMessageBox.ShowError("Unable to load Replacements: " & strErrorMessage)
			ReplacementTableDataView = Nothing
			Exit Sub
		End If

		Dim strColumnNames(7) As String
		strColumnNames(0) = "RetrofitNominalVoltage"
		strColumnNames(1) = "RetrofitTorqueForce"
		strColumnNames(2) = "RetrofitStroke"
		strColumnNames(3) = "RetrofitSafetyFunction"
		strColumnNames(4) = "RetrofitControlType"
		strColumnNames(5) = "RetrofitControlType2"
		strColumnNames(6) = "RetrofitRunningTime"
		strColumnNames(7) = "RetrofitIntegratedSwitch"
		PopulateEnumerations(dt, strColumnNames)

		' Both columns are added before the loop because the loop writes RetrofitAccessory for
		' rows that have an accessory list.
		dt.Columns.Add("RetrofitType")
		dt.Columns.Add("RetrofitAccessory")
		For Each dr As DataRow In dt.Rows
			dr("RetrofitDatasheet") = ParseDatasheetColumn(SwDataRow.GetStringValue(dr, "RetrofitDatasheet", "", String.Empty))

			' The note column whose name ends in the current language is copied into the generic
			' RetrofitNote column.
			Dim strNoteColumn As String = "RetrofitNote" & DalvirixGlobals.Current.Language.ToString
			dr("RetrofitNote") = SwDataRow.GetStringValue(dr, strNoteColumn, String.Empty, String.Empty)

			If dr("RetrofitAccessoryList").ToString <> String.Empty Then
				dr("RetrofitAccessory") = SelectAccessoryText
			End If
		Next

		' Clearing the stored filter makes the next SetReplacementFilter call apply to the new
		' view, even if its string matches the old one.
		ReplacementTableFilter = Nothing
		ReplacementTableDataView = New DataView(dt)
	End Sub

	Public Sub SetReplacementFilter(ByVal strFilter As String)
		' An unchanged filter is skipped, so the view is not filtered again.
		If ReplacementTableFilter = strFilter Then Exit Sub
		ReplacementTableFilter = strFilter
		ReplacementTableDataView.RowFilter = strFilter
	End Sub

	Public Sub SetSorting(strSort As String)
		ReplacementTableDataView.Sort = strSort
	End Sub
End Class
