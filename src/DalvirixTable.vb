' Builds display and SQL text for data tables. Integer lookup codes in DataTable columns, stored
' as single values or as pipe-delimited lists, are translated into display texts held in added
' "…Text" columns. The lookup table for each column is found through LookUpTableDictionary. Other
' helpers pick the current language's entry from a datasheet string and format dates as SQL
' literals.
Imports System
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Web
Imports Aldenor.Data
Imports Aldenor.Data.Sql
Imports Aldenor.Types
Imports System.Windows.Forms
Imports Aldenor.Windows.Forms
Imports Aldenor.Dalvirix.Data

Public Class DalvirixTable

    ''' <summary>
    ''' Shared fields are initialised once, on first use of the class, so a later language change
    ''' does not update these texts.
    ''' </summary>
    Public Shared SelectText As String = DalvirixTextTranslations.GetText("lblSelectText", "") & "..."
    Public Shared SelectAccessoryText As String = DalvirixTextTranslations.GetText("lblSelectAccessories", "") & "..."
    Public Shared ConfigureSetup As String = DalvirixTextTranslations.GetText("lblConfigureSetup", "")
    Public Shared ConfigurePiping As String = DalvirixTextTranslations.GetText("lblConfigurePiping", "")

    Public Shared Sub PopulateEnumerations(dt As DataTable, strColumns As String())
        Dim strMissing As String = String.Empty
        Dim intMissingCount As Integer = 0

        For Each col As String In strColumns
            ' A text column is added for every name, even if the source column is absent.
            dt.Columns.Add(col & "Text")
        Next

        For Each row As DataRow In dt.Rows

            For Each col As String In strColumns

                If dt.Columns(col) Is Nothing Then
                    Continue For
                End If
                Dim table As LookUpTable = LookUpTableDictionary.FindLookUpTable(col)
                If table Is Nothing Then
                    ' Missing lookup tables are only recorded while the first row is processed, so
                    ' each missing name is listed once in the final message.
                    If intMissingCount < 1 Then
                        If strMissing = String.Empty Then
                            strMissing &= col
                        Else
                            strMissing &= ", " & col
                        End If
                    End If
                    Continue For
                End If

                ' An Int32 column holds one code, which maps to one display text.
                If dt.Columns(col).DataType Is GetType(Int32) Then
                    Dim intValue As Integer = SwDataRow.GetIntegerValue(row, col, 0, 0)
                    Dim lupValue As LookUpValue = table.FindByValue(intValue)
                    If lupValue Is Nothing Then
                        Continue For
                    End If
                    row.Item(col & "Text") = lupValue.GetDisplayText()
                Else
                    Dim strValues As String = SwDataRow.GetStringValue(row, col, "", "")
                    ' Other columns hold pipe-delimited lists: "|3||5|" becomes "3;5", and each
                    ' code's text is joined with ", ".
                    strValues = strValues.Replace("||", ";").Replace("|", "")
                    Dim strDisplayText As String = String.Empty
                    For Each strValue As String In strValues.Split({";"c})
                        Dim intValue As Integer = 0
                        ' Entries that are empty or not numeric are skipped.
                        If Not Int32.TryParse(strValue, intValue) Then
                            Continue For
                        End If

                        Dim lupValue As LookUpValue = table.FindByValue(intValue)
                        If lupValue Is Nothing Then
                            Continue For
                        End If
                        If strDisplayText <> String.Empty Then
                            strDisplayText &= ", "
                        End If
                        strDisplayText &= lupValue.GetDisplayText()
                    Next
                    row.Item(col & "Text") = strDisplayText
                End If
            Next
            ' Counts processed rows; it only gates the collection of missing-table names above.
            intMissingCount += 1
        Next
        ' An empty table never collects names and so shows no message.
        If strMissing <> String.Empty Then
            SwMessageBox.ShowError("The following enumeration(s) cannot be found in the lookup table for table '" & dt.TableName & "':" & vbCrLf & vbCrLf & strMissing)
        End If
    End Sub

    Public Shared Sub PopulateEnumeration(dt As DataTable, strColumnName As String, strEnumerationName As String, Optional strNewColumnName As String = "")
        ' The lookup table can be named differently from the column, and so can the new text
        ' column.
        If strNewColumnName = String.Empty Then strNewColumnName = strColumnName & "Text"
        dt.Columns.Add(strNewColumnName)

        Dim table As LookUpTable = LookUpTableDictionary.FindLookUpTable(strEnumerationName)

        For Each row As DataRow In dt.Rows

            Dim intValue As Integer = SwDataRow.GetIntegerValue(row, strColumnName, 0, 0)
            Dim lupValue As LookUpValue = table.FindByValue(intValue)
            ' Rows without a matching code keep an empty text cell.
            If lupValue Is Nothing Then
                Continue For
            End If
            row.Item(strNewColumnName) = lupValue.GetDisplayText()
        Next
    End Sub

    Public Shared Function ParseDatasheetColumn(strDatasheetName As String) As String
        ' The input is a list of language=value pairs separated by "|".
        Dim list As SwParameterCollection = SwParameterCollection.FromString(strDatasheetName, "|", "=", False)
        Dim boolFound As Boolean = False
        For Each param As SwParameter In list
            ' The key must equal the current language's ToString text; if there is no match, an
            ' empty string is returned.
            If param.ParameterName = DalvirixGlobals.Current.Language.ToString() Then
                Return param.ParameterValue
            End If
        Next
        Return String.Empty
    End Function

    Public Shared Function StrSqlDate(dt As DateTime, boolUseMsAccessFormat As Boolean) As String
        ' An empty date becomes an unquoted SQL null.
        If SwDate.IsEmptyDate(dt) Then Return "null"
        ' en-US fixes the separators, so the literal does not depend on the machine's culture.
        Dim cu As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
        If boolUseMsAccessFormat Then
            ' The Access form uses # delimiters and month-first order; the other form is quoted
            ' year-month-day.
            Return "#" & dt.ToString("MM/dd/yyyy  HH:mm:ss", cu) & "#"
        Else
            Return "'" & dt.ToString("yyyy-MM-dd HH:mm:ss", cu) & "'"
        End If
    End Function

End Class
