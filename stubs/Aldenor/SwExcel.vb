' Stands in for the Aldenor framework (Aldenor.Office): SwExcel's helpers, working on the Microsoft.Office.Interop.Excel stand-in (stubs/Office).
Imports System.Globalization
Imports Aldenor.IO
Imports Xl = Microsoft.Office.Interop.Excel

Namespace Aldenor.Office

    Public Class SwExcel

        Public Class Application
            ' The Excel applications these helpers opened or were handed.
            Private Shared ReadOnly _instances As New List(Of Xl.Application)

            ''' <summary>The installed Excel's version (16.0 is 2016 and later); 0 with the reason in strError when none starts.</summary>
            Public Shared Function DetermineInstalledVersion(ByRef strError As String) As Double
                Try
                    Dim app As New Xl.Application()
                    Dim dblVersion = Double.Parse(app.Version, CultureInfo.InvariantCulture)
                    app.Quit()
                    Return dblVersion
                Catch ex As Exception
                    strError = ex.Message
                    Return 0
                End Try
            End Function

            ''' <summary>Quits the applications that show nothing and hold no workbook.</summary>
            Public Shared Sub KillAllDeadInstances()
                SyncLock _instances
                    For Each app In _instances.ToList()
                        If Not app.Visible AndAlso app.Workbooks.Count = 0 Then
                            app.Quit()
                            _instances.Remove(app)
                        End If
                    Next
                End SyncLock
            End Sub

            ''' <summary>Writes the CSV text to fileName and opens it in app (a new Excel when Nothing). The separator is the one
            ''' the header line uses (";", "; ", "," or tab). Nothing with strError on failure.</summary>
            Public Shared Function OpenCsvFromString(strCsv As String, strFileName As String, ByRef strError As String, app As Xl.Application) As Xl.Workbook
                Try
                    Dim strFile = SwFile.LocalPath(strFileName)
                    System.IO.File.WriteAllText(strFile, strCsv, System.Text.Encoding.UTF8)
                    If app Is Nothing Then app = New Xl.Application()
                    Track(app)
                    Return app.Workbooks.Open(strFile, Delimiter:=CsvSeparator(strCsv))
                Catch ex As Exception
                    strError = ex.Message
                    Return Nothing
                End Try
            End Function

            ''' <summary>Opens an .xls/.xlsx (or .csv) file in a new, hidden Excel. Nothing with strError on failure.</summary>
            Public Shared Function OpenWorkbook(strFileName As String, boolReadOnly As Boolean, ByRef strError As String) As Xl.Workbook
                Dim app As New Xl.Application()
                Try
                    Track(app)
                    Dim strPath As String = SwFile.LocalPath(strFileName)
                    Dim strDelimiter As String = If(strPath.EndsWith(".csv", StringComparison.OrdinalIgnoreCase), CsvSeparator(System.IO.File.ReadAllText(strPath)), Nothing)
                    Return app.Workbooks.Open(strPath, [ReadOnly]:=boolReadOnly, Delimiter:=strDelimiter)
                Catch ex As Exception
                    strError = ex.Message
                    Return Nothing
                End Try
            End Function

            Private Shared Sub Track(app As Xl.Application)
                SyncLock _instances
                    If Not _instances.Contains(app) Then _instances.Add(app)
                End SyncLock
            End Sub

            ''' <summary>The separator counted most often outside quotes in the first line; "; " when every ";" is followed by a space.</summary>
            Private Shared Function CsvSeparator(strCsv As String) As String
                Dim sbLine As New System.Text.StringBuilder()
                Dim boolInQuotes = False
                For Each ch In strCsv
                    If ch = """"c Then boolInQuotes = Not boolInQuotes : Continue For
                    If Not boolInQuotes AndAlso (ch = ControlChars.Cr OrElse ch = ControlChars.Lf) Then Exit For
                    If Not boolInQuotes Then sbLine.Append(ch)
                Next
                Dim strLine = sbLine.ToString()
                Dim strSep = {",", ";", vbTab}.OrderByDescending(Function(s) strLine.Split(s(0)).Length).First()
                If strSep = ";" AndAlso strLine.Contains(";") AndAlso strLine.Split(";"c).Skip(1).All(Function(s) s.StartsWith(" ")) Then strSep = "; "
                Return strSep
            End Function
        End Class

        Public Class Workbook
            Public Shared Function GetActiveWorksheet(wb As Xl.Workbook) As Xl.Worksheet
                If wb Is Nothing Then Return Nothing
                Return TryCast(wb.ActiveSheet, Xl.Worksheet)
            End Function

            Public Shared Function GetWorksheetList(wb As Xl.Workbook) As List(Of String)
                Dim list As New List(Of String)
                If wb Is Nothing Then Return list
                For Each ws As Xl.Worksheet In wb.Worksheets
                    list.Add(ws.Name)
                Next
                Return list
            End Function

            ''' <summary>Saves the workbook (format -1: by the file's extension, .xls or .xlsx) and closes it when boolClose.
            ''' Returns the error text, "" when saved.</summary>
            Public Shared Function SaveAs(wb As Xl.Workbook, strFileName As String, boolClose As Boolean, fmt As Xl.XlFileFormat) As String
                Try
                    wb.SaveAs(SwFile.LocalPath(strFileName), fmt)
                    If boolClose Then wb.Close(False)
                    Return ""
                Catch ex As Exception
                    Return ex.Message
                End Try
            End Function
        End Class

        Public Class Worksheet
            ''' <summary>Renames the sheet: characters Excel refuses are dropped, the name is cut to 31 characters and made
            ''' unique with " (2)", " (3)" ...; an empty name leaves the sheet as it is.</summary>
            Public Shared Sub SetWorksheetName(ws As Xl.Worksheet, strName As String)
                Dim strClean = New String((If(strName, "")).Where(Function(ch) ":\/?*[]".IndexOf(ch) < 0).ToArray()).Trim()
                If strClean = "" Then Return
                strClean = Left(strClean, 31)
                Dim strTry = strClean
                Dim n = 2
                While GetOtherNames(ws).Contains(strTry.ToLowerInvariant())
                    strTry = Left(strClean, 31 - (" (" & n & ")").Length) & " (" & n & ")"
                    n += 1
                End While
                ws.Name = strTry
            End Sub

            ''' <summary>Copies the sheet into wbTarget, after (boolAfter) or before the sheet named strRelativeTo (the last or
            ''' first sheet when ""), and names the copy strName.</summary>
            Public Shared Sub DuplicateWorksheet(ws As Xl.Worksheet, wbTarget As Xl.Workbook, strName As String, boolAfter As Boolean, strRelativeTo As String)
                Dim wsAt As Xl.Worksheet
                If strRelativeTo <> "" Then
                    wsAt = wbTarget.Worksheets(strRelativeTo)
                Else
                    wsAt = wbTarget.Worksheets(If(boolAfter, wbTarget.Worksheets.Count, 1))
                End If
                If boolAfter Then ws.Copy(After:=wsAt) Else ws.Copy(Before:=wsAt)
                SetWorksheetName(CType(wbTarget.ActiveSheet, Xl.Worksheet), strName)
            End Sub

            Private Shared Function GetOtherNames(ws As Xl.Worksheet) As List(Of String)
                Dim list As New List(Of String)
                For Each w As Xl.Worksheet In ws.Parent.Worksheets
                    If w IsNot ws Then list.Add(w.Name.ToLowerInvariant())
                Next
                Return list
            End Function
        End Class

        Public Class Range
            ''' <summary>Fits columns intFirstCol..intLastCol to their text (below the heading row when boolSkipHeading),
            ''' no wider than dblMaxWidth characters.</summary>
            Public Shared Sub AutoFitColumns(ws As Xl.Worksheet, intFirstCol As Integer, intLastCol As Integer, dblMaxWidth As Double, boolSkipHeading As Boolean)
                For c = intFirstCol To intLastCol
                    If boolSkipHeading Then
                        ws.Range(ws.Cells(2, c), ws.Cells(ws.Rows.Count, c)).Columns.AutoFit()
                    Else
                        ws.Columns(c).AutoFit()
                    End If
                    If CDbl(ws.Columns(c).ColumnWidth) > dblMaxWidth Then ws.Columns(c).ColumnWidth = Math.Min(255, dblMaxWidth)
                Next
            End Sub
        End Class

        Public Class ManualReports
            ''' <summary>Sets or clears bold on a row (the CSV's heading row).</summary>
            Public Shared Sub CsvBoldHeadingRow(ws As Xl.Worksheet, intRow As Integer, boolBold As Boolean)
                ws.Rows(intRow).Font.Bold = boolBold
            End Sub
        End Class

    End Class

End Namespace
