Imports Aldenor
Imports System.Web

Public Class DalvirixTextTranslations
    ''' <summary>
    ''' Cache of translation rows shared by every GetText and GetTextOld call, so whichever of the
    ''' two loads it first decides which rows the other one sees.
    ''' </summary>
    Private Shared TextDataTable As DataTable
    Private Shared TextDataView As DataView
    ''' <summary>
    ''' Region the cache was loaded for; GetText compares it with the requested region and reloads
    ''' everything when they differ.
    ''' </summary>
    Private Shared TextDataRegion As DalvirixRegion

    ''' <summary>
    ''' Index over TextDataTable keyed by the computed RowKey column; it is rebuilt every time the
    ''' table is reloaded, so the two always describe the same rows.
    ''' </summary>
    Private Shared TextLookupTable As Aldenor.Data.SwLookupTable

    ''' <summary>
    ''' Stays Nothing until the first miss is recorded in developer mode; afterwards it collects one
    ''' row per failed lookup, repeats included.
    ''' </summary>
    Public Shared MissingTextKeys As DataTable

    ''' <summary>
    ''' Resolves text for the language and region of the current DalvirixGlobals.Current session.
    ''' </summary>
    Public Shared Function GetText(strTextId As String, Optional strFormId As String = "") As String
        With DalvirixGlobals.Current
            Return GetText(strTextId, strFormId, .Language, .Region)
        End With
    End Function

    ''' <summary>
    ''' Looks the text up by key TextId-Language-Region, then by TextId-EN-Region, and returns an
    ''' empty string when both miss; for example, text btnSave with language EN and region EU is
    ''' found only under key "btnSave-EN-EU"; strFormId plays no part in the lookup and is only
    ''' recorded for misses.
    ''' </summary>
    Public Shared Function GetText(strTextId As String, strFormId As String, intLanguage As DalvirixLanguage, intRegion As DalvirixRegion) As String
        Dim row As DataRow

        If TextDataTable Is Nothing OrElse TextDataRegion <> intRegion Then
            ' The LIKE filter keeps rows whose LanguageRegion contains the region name anywhere,
            ' so rows for every language of that region are cached and RowKey is TextId joined to
            ' LanguageRegion.
            Dim strSql As String = "SELECT *, TextId + '-' + LanguageRegion AS RowKey FROM TextTranslations WHERE LanguageRegion LIKE '%" & intRegion.ToString & "%'"
            Dim strError As String = String.Empty
            TextDataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "TextTranslations", strError)
            ' On a query error the lookup table and TextDataRegion are not updated, and the caller
            ' gets an empty string instead of an exception.
            If strError <> String.Empty Then Return String.Empty

            TextLookupTable = New Aldenor.Data.SwLookupTable(TextDataTable)
            TextLookupTable.CreateIndex("RowKey", False)

            TextDataView = New DataView(TextDataTable)
            TextDataRegion = intRegion
        End If

        'Looking for match with Language AND Region
        row = TextLookupTable.FindRow("RowKey", strTextId & "-" & intLanguage.ToString & "-" & intRegion.ToString)
        If row IsNot Nothing Then Return Aldenor.Data.SwDataRow.GetStringValue(row, "Text")

        'Looking for match with English AND Region
        If intLanguage <> DalvirixLanguage.EN Then
            row = TextLookupTable.FindRow("RowKey", strTextId & "-EN" & "-" & intRegion.ToString)
            If row IsNot Nothing Then Return Aldenor.Data.SwDataRow.GetStringValue(row, "Text")
        End If

        ' Misses are logged only in developer mode; in normal use an untranslated id just yields
        ' an empty string.
        If DalvirixGlobals.Current.DeveloperMode Then AddMissingTextId(strTextId, strFormId, intLanguage, intRegion)

        Return String.Empty
    End Function

    ''' <summary>
    ''' Loads the whole table once, without a region filter, then narrows rows by TextId, by FormId
    ''' when given, and by language or English prefix, trying Language-Region, Language alone,
    ''' EN-Region and finally EN-AM; it reuses TextDataTable, so rows already cached by GetText are
    ''' not reloaded.
    ''' </summary>
    Public Shared Function GetTextOld(strTextId As String, strFormId As String, intLanguage As DalvirixLanguage, intRegion As DalvirixRegion) As String
        Dim rows As DataRow()

        If TextDataTable Is Nothing Then
            Dim strSql As String = "SELECT * FROM TextTranslations"
            Dim strError As String = String.Empty
            TextDataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "TextTranslations", strError)
            If strError <> String.Empty Then Return String.Empty

            TextDataView = New DataView(TextDataTable)
        End If

        'Get all entries for this text, for this language (regardless of the region), that we can search through to find the best match.
        rows = TextDataTable.Select("TextId ='" & strTextId & "' " & Types.SwString.IIf(strFormId <> String.Empty, " AND FormId ='" & strFormId & "' ", "") & " AND (LanguageRegion LIKE '" & intLanguage.ToString & "%' OR LanguageRegion LIKE '" & DalvirixLanguage.EN.ToString & "%')")

        Dim strText As String = GetTextForLanguageRegion(rows, intLanguage.ToString & "-" & intRegion.ToString)
        If strText <> String.Empty Then Return strText

        ' Matches rows whose LanguageRegion is only the language code, with no region suffix.
        strText = GetTextForLanguageRegion(rows, intLanguage.ToString)
        If strText <> String.Empty Then Return strText

        strText = GetTextForLanguageRegion(rows, DalvirixLanguage.EN.ToString & "-" & intRegion.ToString)
        If strText <> String.Empty Then Return strText

        strText = GetTextForLanguageRegion(rows, DalvirixLanguage.EN.ToString & "-" & "AM")
        Return strText
    End Function

    ''' <summary>
    ''' Returns the Text of the first row whose LanguageRegion equals the argument exactly; an empty
    ''' Text is indistinguishable from no match, so the caller then tries its next fallback.
    ''' </summary>
    Private Shared Function GetTextForLanguageRegion(rows() As DataRow, strLanguageRegion As String) As String
        For Each rw As DataRow In rows
            If Aldenor.Data.SwDataRow.GetStringValue(rw, "LanguageRegion") = strLanguageRegion Then Return Aldenor.Data.SwDataRow.GetStringValue(rw, "Text")
        Next

        Return String.Empty
    End Function

    ''' <summary>
    ''' Applies translations keyed by control Name throughout a control tree; an empty translation
    ''' leaves the designer text untouched.
    ''' </summary>
    Public Shared Sub LoadTextTranslationsForControl(ctl As Control, Optional strFormId As String = "")
        Dim txt As String

        txt = GetText(ctl.Name, strFormId)
        If txt <> String.Empty Then ctl.Text = txt

        For Each ctlSub As Control In ctl.Controls
            LoadTextTranslationsForControl(ctlSub, strFormId)
        Next

        ' Grid and list view columns and menu items are not child controls, so they are translated
        ' by name here after the recursion.
        If TypeOf ctl Is DataGridView Then
            Dim dgv As DataGridView = CType(ctl, DataGridView)
            For Each col As DataGridViewColumn In dgv.Columns
                txt = GetText(col.Name, strFormId)
                If txt <> String.Empty Then col.HeaderText = txt
            Next
        ElseIf TypeOf ctl Is ListView Then
            Dim lv As ListView = CType(ctl, ListView)
            For Each col As ColumnHeader In lv.Columns
                txt = GetText(col.Name, strFormId)
                If txt <> String.Empty Then col.Text = txt
            Next
        ElseIf TypeOf ctl Is MenuStrip Then
            Dim ms As MenuStrip = CType(ctl, MenuStrip)
            For Each itm As ToolStripItem In ms.Items
                LoadTextTranslationsForToolStripItem(itm, strFormId)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Translates a menu item and recursively its drop-down items.
    ''' </summary>
    Public Shared Sub LoadTextTranslationsForToolStripItem(item As ToolStripItem, Optional strFormId As String = "")
        Dim txt As String

        txt = GetText(item.Name, strFormId)
        If txt <> String.Empty Then
            item.Text = txt
            ' Only items that have an OwnerItem, that is drop-down entries, get "..." appended;
            ' top-level menu items keep the plain translation.
            If item.OwnerItem IsNot Nothing Then item.Text &= "..."
        End If

        If TypeOf item Is ToolStripMenuItem Then
            Dim mnu As ToolStripMenuItem = CType(item, ToolStripMenuItem)
            For Each itm As ToolStripItem In mnu.DropDownItems
                LoadTextTranslationsForToolStripItem(itm, strFormId)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Creates the table on first use with four text columns; Language and Region are stored as
    ''' enum names.
    ''' </summary>
    Private Shared Sub AddMissingTextId(strTextId As String, strFormId As String, intLanguage As DalvirixLanguage, intRegion As DalvirixRegion)
        If MissingTextKeys Is Nothing Then
            MissingTextKeys = New DataTable
            MissingTextKeys.Columns.Add("TextId")
            MissingTextKeys.Columns.Add("FormId")
            MissingTextKeys.Columns.Add("Language")
            MissingTextKeys.Columns.Add("Region")
        End If

        Dim row As DataRow
        row = MissingTextKeys.NewRow
        row("TextId") = strTextId
        row("FormId") = strFormId
        row("Language") = intLanguage.ToString
        row("Region") = intRegion.ToString

        MissingTextKeys.Rows.Add(row)
    End Sub

End Class
