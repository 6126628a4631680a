' Lets a user pick a region and a language, export that region's English texts beside their
' translations to a semicolon-separated CSV file, and import an edited spreadsheet back into the
' TextTranslations table. Initialize must run first, because it fills the region list, and the
' selected region decides which languages PopulateLanguages offers. Export and import both build a
' "language-region" key, such as "FR-EU", from the two selected items. Import reads the first
' worksheet through Excel, checks for the required columns, then inserts or updates one database
' row per sheet row.
Imports Aldenor.Data
Imports Aldenor.IO
Imports Aldenor.Office
Imports Aldenor.Types
Imports Aldenor.Windows.Forms


Public Class frmLanguageExporter

  Public Sub Initialize()
    ' Only the Europe label follows the current language, in German for DE; the Asia Pacific label
    ' is the same in every language.
    If DalvirixGlobals.Current.Language = DalvirixLanguage.DE Then
      cbxRegion.Items.Add(New SwListBoxItem("Europa", DalvirixRegion.EU))
    Else
      cbxRegion.Items.Add(New SwListBoxItem("Europe", DalvirixRegion.EU))
    End If

    cbxRegion.Items.Add(New SwListBoxItem("Asia Pacific", DalvirixRegion.AP))
    Dim lRegion As DalvirixRegion = DalvirixGlobals.Current.Region

    ' An Unknown region falls back to the first item, Europe.
    If lRegion = DalvirixRegion.Unknown Then
      cbxRegion.SelectedIndex = 0
    Else
      SwComboBox.SelectSwListBoxItemIntegerValue(cbxRegion, lRegion)
    End If

    ' The language list depends on the selected region, so it is filled only after the region is
    ' chosen; setting the region may already have filled it once through the change handler.
    PopulateLanguages()

    Dim lLanguage As DalvirixLanguage = DalvirixGlobals.Current.Language

    If lLanguage = DalvirixLanguage.Unknown Then
      cbxLanguage.SelectedIndex = 0
    Else
      SwComboBox.SelectSwListBoxItemIntegerValue(cbxLanguage, lLanguage)
    End If
  End Sub

  ''' <summary>
  ''' Clears and refills the language list for the selected region and selects the first entry,
  ''' which is English for both regions.
  ''' </summary>
  Private Sub PopulateLanguages()
    cbxLanguage.Items.Clear()

    Select Case SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxRegion)
      Case DalvirixRegion.EU
        cbxLanguage.Items.Add(New SwListBoxItem("English", DalvirixLanguage.EN))
        cbxLanguage.Items.Add(New SwListBoxItem("Deutsch", DalvirixLanguage.DE))
        cbxLanguage.Items.Add(New SwListBoxItem("Espanol", DalvirixLanguage.ES))
        cbxLanguage.Items.Add(New SwListBoxItem("Française", DalvirixLanguage.FR))
        cbxLanguage.Items.Add(New SwListBoxItem("Italiano", DalvirixLanguage.IT))
        cbxLanguage.Items.Add(New SwListBoxItem("Norske", DalvirixLanguage.NO))
        cbxLanguage.Items.Add(New SwListBoxItem("Polska", DalvirixLanguage.PL))
        cbxLanguage.Items.Add(New SwListBoxItem("Russo", DalvirixLanguage.RU))
        cbxLanguage.Items.Add(New SwListBoxItem("Suomi", DalvirixLanguage.FI))
        cbxLanguage.Items.Add(New SwListBoxItem("Development", DalvirixLanguage.DEV))
      Case DalvirixRegion.AP
        cbxLanguage.Items.Add(New SwListBoxItem("English", DalvirixLanguage.EN))
        cbxLanguage.Items.Add(New SwListBoxItem("Simplified Chinese", DalvirixLanguage.SC))
        cbxLanguage.Items.Add(New SwListBoxItem("Traditional Chinese", DalvirixLanguage.TC))
    End Select

    cbxLanguage.SelectedIndex = 0
  End Sub

  ''' <summary>
  ''' Any region change rebuilds the list, so the language choice resets to English.
  ''' </summary>
  Private Sub cbxRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxRegion.SelectedIndexChanged
    PopulateLanguages()
  End Sub

  Private Sub btnExportLanguage_Click(sender As Object, e As EventArgs) Handles btnExportLanguage.Click
    Dim lError As String = String.Empty
    Dim lRegion As DalvirixRegion = SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxRegion)
    Dim lLanguage As DalvirixLanguage = SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxLanguage)
    ' Enum names are joined, so French in Europe gives "FR-EU" and the English source key "EN-EU".
    Dim lLangRegion As String = lLanguage.ToString() & "-" & lRegion.ToString()
    Dim lEngRegion As String = "EN-" & lRegion.ToString()
    ' The left join keeps every English row of the region; TranslatedText and the first
    ' LanguageTextId column come from the translation and are null where none exists.
    Dim lQuery As String = "SELECT TT2.LanguageTextId, TextTranslations.TextId,TextTranslations.Text, TT2.Text as TranslatedText " & _
                           "FROM TextTranslations LEFT JOIN TextTranslations as TT2 ON " & _
                           "(TextTranslations.TextId = TT2.TextId AND TT2.LanguageRegion = '" & lLangRegion & "') " & _
                           "WHERE TextTranslations.LanguageRegion = '" & lEngRegion & "' ORDER BY TextTranslations.LanguageTextId"
    Dim lDT As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(lQuery, lError)

    If lError <> String.Empty Then
      DalvirixMessageBox.ShowError(lError)
      Exit Sub
    End If

    Dim lCsvString As String = SwDataTable.ToCsvString(lDT, False, Nothing, False, 0, -1, False, "; ")
    ' The folder is created before it is offered as the save dialog's starting folder.
    Dim lFolder As String = DalvirixGlobals.Current.AppDataPath(True) & "Temp\"
    SwDirectory.DirectoryEnsureExists(lFolder)
    Dim lFileName As String = SwFile.GetFileSave(lFolder, "Languages.csv", "Language Export", "CSV Files (*.csv)|*.csv", ".*")

    ' An empty name means the dialog was cancelled, so nothing is written.
    If lFileName = String.Empty Then
      Exit Sub
    End If

    lError = SwFile.FileWriteAll(lFileName, lCsvString)

    If lError <> String.Empty Then
      DalvirixMessageBox.ShowError(lError)
      Exit Sub
    End If

    ' Opens the written file with whatever program handles it.
    SwFile.FileLaunch(lFileName, "")
  End Sub

  Private Sub btnImportLanguage_Click(sender As Object, e As EventArgs) Handles btnImportLanguage.Click
    Dim lError As String = String.Empty
    Dim lFilename As String = fnbImportFile.FileName

    ' Every failure jumps to _End, which shows lError and re-enables the import button.
    If lFilename = String.Empty Then
      lError = "Please select the file to import from."
      GoTo _End
    End If

    Dim lMessage As String = "You have selected " + vbCrLf + vbCrLf + _
      "Region: " + cbxRegion.Text + vbCrLf + "Language: " + cbxLanguage.Text + vbCrLf + vbCrLf + _
      "The import will overwrite all of the entries for this Region-Language, do you want to continue?"

    If DalvirixMessageBox.ShowConfirmMessage(lMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
      Exit Sub
    End If

    ' The button stays disabled while the import runs, and each path below reaches _End, which
    ' re-enables it.
    btnImportLanguage.Enabled = False

    Dim lWorkbook As Microsoft.Office.Interop.Excel.Workbook = SwExcel.Application.OpenWorkbook(lFilename, True, lError)

    If lError <> String.Empty Then
      GoTo _End
    End If

    ' Only the first worksheet is read: its first row names the columns, the rows below it up to the
    ' first empty one are the data.
    Dim lSheet As Microsoft.Office.Interop.Excel.Worksheet = lWorkbook.Worksheets(1)
    Dim lDT As New DataTable("Language")
    ' Reads header cells left to right along row 1 until the first empty one. The column count
    ' grows with each pass, so the next cell is read each time. A repeated header name makes
    ' Columns.Add throw.
    Do While CStr(lSheet.Cells(1, lDT.Columns.Count + 1).Value) <> ""
      lDT.Columns.Add(CStr(lSheet.Cells(1, lDT.Columns.Count + 1).Value))
    Loop
    ' Sheet row = rows read + 2, so after three rows the loop reads row 5. It stops at the first
    ' row that is empty in every header column.
    Do While Enumerable.Range(1, lDT.Columns.Count).Any(Function(c) CStr(lSheet.Cells(lDT.Rows.Count + 2, c).Value) <> "")
      lDT.Rows.Add(Enumerable.Range(1, lDT.Columns.Count).Select(Function(c) lSheet.Cells(lDT.Rows.Count + 2, c).Value).ToArray())
    Loop
    ' The workbook is closed before validation, so later errors cannot leave it open.
    lWorkbook.Close()
    SwExcel.Application.KillAllDeadInstances()
    Dim lQuery As String

    ' Text must be present, but only TextId and TranslatedText are written below.
    Dim lRequiredColumns As String() = {"LanguageTextId", "TextId", "Text", "TranslatedText"}
    Dim lColsAsString As String = "LanguageTextId, TextId, Text, TranslatedText"

    For Each lColName As String In lRequiredColumns
      If Not lDT.Columns.Contains(lColName) Then
        lError = "You are missing some of the required columns. The required columns for import are: " & lColsAsString
        GoTo _End
      End If
    Next

    Dim lRegion As DalvirixRegion = SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxRegion)
    Dim lLanguage As DalvirixLanguage = SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxLanguage)
    Dim lLangRegion As String = lLanguage.ToString() & "-" & lRegion.ToString()
    Dim lMainConn As SwDbConnection = DalvirixGlobals.Current.DalvirixConnection
    ' Existing rows for the target key are loaded once, and every sheet row is checked against
    ' them.
    Dim lMainDT As DataTable = lMainConn.ExecuteDataTable("SELECT * FROM TextTranslations WHERE LanguageRegion = '" & lLangRegion & "'", lError)

    If lError <> String.Empty Then
      GoTo _End
    End If

    pbImport.Maximum = lDT.Rows.Count
    pbImport.Value = 0
    ' The database file named by the connection is made writable before any statement runs.
    SwFile.FileSetReadOnly(lMainConn.FileName, False)

    For Each lRow As DataRow In lDT.Rows
      SwProgressBar.IncrementValue(pbImport, 1)
      ' Missing or null cells default to 0 or an empty string.
      Dim lLangTextId As Integer = SwDataRow.GetIntegerValue(lRow, "LanguageTextId", 0, 0)
      Dim lTextId As String = SwDataRow.GetStringValue(lRow, "TextId", "", "")
      Dim lTranslatedText As String = SwDataRow.GetStringValue(lRow, "TranslatedText", "", "")
      ' Single quotes are doubled so the DataTable filter expression stays valid.
      Dim lCheckRows As DataRow() = lMainDT.Select("TextId = '" & Replace(lTextId, "'", "''") & "'")

      ' A TextId with no existing row is inserted. Otherwise every row with that TextId and key
      ' gets the new text.
      If lCheckRows.Length = 0 Then
        lQuery = String.Format("INSERT INTO TextTranslations (TextId, LanguageRegion, [Text]) VALUES ({0}, {1}, {2})", SwString.StrSql(lTextId), SwString.StrSql(lLangRegion), SwString.StrSql(lTranslatedText))
      Else
        lQuery = String.Format("UPDATE TextTranslations SET [Text] = {2} WHERE TextId = {0} AND LanguageRegion = {1}", SwString.StrSql(lTextId), SwString.StrSql(lLangRegion), SwString.StrSql(lTranslatedText))
      End If

      ' The first failing statement stops the loop, and rows already written stay written.
      lMainConn.ExecuteNonQuery(lQuery, lError)

      If lError <> String.Empty Then
        GoTo _End
      End If
    Next

' All paths after the confirmation end here, with either the error or a completion message.
_End:

    If lError <> String.Empty Then
      DalvirixMessageBox.ShowError(lError)
    Else
      DalvirixMessageBox.ShowMessage("Import Complete")
    End If

    btnImportLanguage.Enabled = True
  End Sub
End Class
