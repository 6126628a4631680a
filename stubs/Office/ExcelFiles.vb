' Stand-in for Excel's file handling (Microsoft.Office.Interop.Excel stand-in): .xls (HSSF) and .xlsx (XSSF) through NPOI,
' and text files opened as a sheet.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Namespace Global.Microsoft.Office.Interop.Excel

    Friend Module ExcelFiles

        ''' <summary>
        ''' Only values, bold and column widths are written, so fonts, fills, borders, merged cells
        ''' and formulas, which Excel would save, are not kept.
        ''' </summary>
        Sub Save(wb As Workbook, strFile As String, fmt As XlFileFormat)
            Dim book As IWorkbook = If(fmt = XlFileFormat.xlOpenXMLWorkbook, CType(New XSSFWorkbook(), IWorkbook), New HSSFWorkbook())
            Dim fontBold = book.CreateFont()
            fontBold.IsBold = True
            Dim styles As New Dictionary(Of String, ICellStyle)
            Dim getStyle = Function(boolBold As Boolean, boolDate As Boolean) As ICellStyle
                               Dim strKey = boolBold & "|" & boolDate
                               If Not styles.ContainsKey(strKey) Then
                                   Dim st = book.CreateCellStyle()
                                   If boolBold Then st.SetFont(fontBold)
                                   ' Every date cell gets this one format because the in-memory
                                   ' cells keep no number formats, whereas Excel would keep each
                                   ' cell's own format.
                                   If boolDate Then st.DataFormat = book.CreateDataFormat().GetFormat("yyyy-mm-dd hh:mm")
                                   styles(strKey) = st
                               End If
                               Return styles(strKey)
                           End Function

            For Each ws In wb.Worksheets.List
                Dim sh = book.CreateSheet(ws.Name)
                For Each k In ws.Values.Keys.OrderBy(Function(x) x)
                    Dim intRow = CInt(k \ 65536), intCol = CInt(k Mod 65536)
                    Dim row = If(sh.GetRow(intRow - 1), sh.CreateRow(intRow - 1))
                    Dim cell = row.CreateCell(intCol - 1)
                    Dim o = ws.Values(k)
                    Dim boolDate = False
                    Select Case Type.GetTypeCode(o.GetType())
                        Case TypeCode.Boolean : cell.SetCellValue(CBool(o))
                        Case TypeCode.DateTime : cell.SetCellValue(CDate(o)) : boolDate = True
                        Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                             TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                            cell.SetCellValue(CDbl(o))
                        Case Else : cell.SetCellValue(Left(o.ToString(), 32767))
                    End Select
                    Dim boolBold = ws.IsBold(intRow, intCol)
                    If boolBold OrElse boolDate Then cell.CellStyle = getStyle(boolBold, boolDate)
                Next
                For Each kv In ws.ColumnWidths
                    sh.SetColumnWidth(kv.Key - 1, Math.Min(255 * 256, kv.Value * 256))
                Next
            Next
            If wb.Worksheets.List.Count = 0 Then book.CreateSheet("Sheet1")
            Dim intActive = wb.Worksheets.List.IndexOf(TryCast(wb.ActiveSheet, Worksheet))
            If intActive >= 0 Then book.SetActiveSheet(intActive) : book.SetSelectedTab(intActive)
            Using fs = System.IO.File.Create(strFile)
                book.Write(fs)
            End Using
        End Sub

        Sub Load(wb As Workbook, strFile As String)
            Dim book As IWorkbook
            Using fs = System.IO.File.OpenRead(strFile)
                book = WorkbookFactory.Create(fs)
            End Using
            For i = 0 To book.NumberOfSheets - 1
                Dim sh = book.GetSheetAt(i)
                Dim ws As New Worksheet(wb, sh.SheetName)
                Dim intLastCol = 0
                For r = sh.FirstRowNum To sh.LastRowNum
                    Dim row = sh.GetRow(r)
                    If row Is Nothing Then Continue For
                    For Each cell In row.Cells
                        ' A formula cell is read as its cached result, so the formula itself is
                        ' lost and a later save writes only the value, unlike Excel.
                        Dim t = If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
                        Dim o As Object = Nothing
                        Select Case t
                            Case CellType.Numeric : o = If(DateUtil.IsCellDateFormatted(cell), CObj(cell.DateCellValue), cell.NumericCellValue)
                            Case CellType.Boolean : o = cell.BooleanCellValue
                            Case CellType.String : o = cell.StringCellValue
                        End Select
                        ws.SetValue(r + 1, cell.ColumnIndex + 1, o)
                        If cell.CellStyle.GetFont(book).IsBold Then ws.BoldAreas.Add(Tuple.Create(r + 1, cell.ColumnIndex + 1, r + 1, cell.ColumnIndex + 1, True))
                        intLastCol = Math.Max(intLastCol, cell.ColumnIndex + 1)
                    Next
                Next
                For c = 0 To intLastCol - 1
                    If sh.GetColumnWidth(c) <> sh.DefaultColumnWidth * 256 Then ws.ColumnWidths(c + 1) = sh.GetColumnWidth(c) / 256
                Next
                wb.Worksheets.List.Add(ws)
            Next
            wb.ActiveSheet = wb.Worksheets.List(Math.Max(0, book.ActiveSheetIndex))
        End Sub

        ''' <summary>Splits CSV text (quotes doubled inside quoted fields) into cells. As Excel does, numbers (here only
        ''' those without leading zeros, so part numbers keep them) and TRUE/FALSE become values; everything else stays text.</summary>
        Sub ReadText(ws As Worksheet, strText As String, strDelimiter As String)
            ' Unlike Excel, this converts no dates, times, percentages or numbers with thousands
            ' separators or a local decimal comma, so they stay text.
            Dim reNumber As New Regex("^-?(0|[1-9][0-9]*)(\.[0-9]+)?([eE][-+]?[0-9]+)?$")
            Dim intRow = 1, intCol = 1, i = 0
            Dim sb As New Text.StringBuilder()
            Dim boolQuoted = False, boolField = False
            Dim store = Sub()
                            Dim s = sb.ToString()
                            Dim o As Object = s
                            If reNumber.IsMatch(s) Then
                                o = Double.Parse(s, CultureInfo.InvariantCulture)
                            ElseIf s.Equals("TRUE", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("FALSE", StringComparison.OrdinalIgnoreCase) Then
                                o = s.Equals("TRUE", StringComparison.OrdinalIgnoreCase)
                            End If
                            ws.SetValue(intRow, intCol, o)
                            sb.Clear() : boolQuoted = False : boolField = False
                        End Sub
            While i < strText.Length
                Dim ch = strText(i)
                If ch = """"c AndAlso sb.Length = 0 AndAlso Not boolQuoted Then
                    ' A quoted field runs to the next single quote; "" inside it is one quote.
                    boolQuoted = True : boolField = True
                    i += 1
                    While i < strText.Length
                        If strText(i) = """"c Then
                            If i + 1 < strText.Length AndAlso strText(i + 1) = """"c Then sb.Append(""""c) : i += 2 : Continue While
                            i += 1 : Exit While
                        End If
                        sb.Append(strText(i)) : i += 1
                    End While
                ElseIf String.CompareOrdinal(strText, i, strDelimiter, 0, strDelimiter.Length) = 0 Then
                    store() : intCol += 1 : i += strDelimiter.Length : boolField = True
                ElseIf ch = ControlChars.Cr OrElse ch = ControlChars.Lf Then
                    store() : intRow += 1 : intCol = 1
                    i += If(ch = ControlChars.Cr AndAlso i + 1 < strText.Length AndAlso strText(i + 1) = ControlChars.Lf, 2, 1)
                Else
                    sb.Append(ch) : boolField = True : i += 1
                End If
            End While
            If boolField OrElse sb.Length > 0 Then store()
        End Sub

    End Module

    Friend Module Paths
        ''' <summary>As Excel and Outlook on Windows do, takes \ as a folder separator too.</summary>
        Function LocalPath(strPath As String) As String
            Return If(System.IO.Path.DirectorySeparatorChar = "/"c, strPath.Replace("\"c, "/"c), strPath)
        End Function
    End Module

    ''' <summary>Hands a file to the desktop (xdg-open); a missing opener is ignored.</summary>
    Friend Module Desktop
        Sub Open(strFile As String)
            Try
                Process.Start(New ProcessStartInfo("xdg-open", """" & strFile & """") With {.UseShellExecute = False})
            Catch
            End Try
        End Sub
    End Module

End Namespace
