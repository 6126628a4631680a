' Stand-in for Excel's PDF export (Worksheet.ExportAsFixedFormat of the Microsoft.Office.Interop.Excel stand-in):
' the sheet's cells as text on A4 pages, in a hand-written PDF with the standard Helvetica fonts.
Imports System.Text

Namespace Global.Microsoft.Office.Interop.Excel

    Friend Module ExcelPdf
        ''' <summary>
        ''' The page is always A4 portrait with 36-point margins and 9-point text, whereas Excel
        ''' takes paper size, orientation, margins and fonts from the sheet's page setup and cell
        ''' formats.
        ''' </summary>
        Private Const PageW As Double = 595, PageH As Double = 842, Margin As Double = 36, FontSize As Double = 9, LineH As Double = 12
        Private ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252, EncoderFallback.ReplacementFallback, DecoderFallback.ReplacementFallback)

        ''' <summary>Pages run down, then across (Excel's default order): columns are grouped to the page width, rows to its height.</summary>
        Sub Write(ws As Worksheet, strFile As String, strTitle As String, intFromPage As Integer, intToPage As Integer)
            Dim lastRow = Math.Max(1, ws.LastRow), lastCol = Math.Max(1, ws.LastCol)
            ' Excel's width in characters to points: 7 px per character plus 5 px padding, at 96 dpi.
            Dim colW = Enumerable.Range(1, lastCol).Select(Function(c) (ws.GetColumnWidth(c) * 7 + 5) * 0.75).ToList()
            Dim groups As New List(Of Tuple(Of Integer, Integer))
            Dim c1 = 1
            Dim dblW As Double = 0
            For c = 1 To lastCol
                If dblW > 0 AndAlso dblW + colW(c - 1) > PageW - 2 * Margin Then groups.Add(Tuple.Create(c1, c - 1)) : c1 = c : dblW = 0
                dblW += colW(c - 1)
            Next
            groups.Add(Tuple.Create(c1, lastCol))
            Dim rowsPerPage = CInt(Math.Floor((PageH - 2 * Margin) / LineH))

            Dim pages As New List(Of Byte())
            Dim intPage = 0
            For Each g In groups
                For r1 = 1 To lastRow Step rowsPerPage
                    intPage += 1
                    If intPage < intFromPage OrElse intPage > intToPage Then Continue For
                    Dim ms As New System.IO.MemoryStream()
                    For r = r1 To Math.Min(lastRow, r1 + rowsPerPage - 1)
                        Dim y = PageH - Margin - (r - r1 + 1) * LineH + 3
                        Dim x = Margin
                        For c = g.Item1 To g.Item2
                            Dim s = ws.GetText(r, c)
                            If s <> "" Then
                                Dim boolBold = ws.IsBold(r, c)
                                Dim tx = x + 2
                                ' Numbers are right-aligned as in Excel (every digit is 0.556 em wide in Helvetica).
                                If TypeOf ws.GetValue(r, c) Is Double Then tx = x + colW(c - 1) - 2 - NumberWidth(s)
                                ' Only the cell's text and bold are drawn, clipped to its column
                                ' box, with line breaks turned into spaces; Excel also draws
                                ' fills, borders, wrapped text, other alignments and the cell's
                                ' own font.
                                Emit(ms, String.Format(Globalization.CultureInfo.InvariantCulture,
                                     "q {0:0.##} {1:0.##} {2:0.##} {3:0.##} re W n BT /{4} {5} Tf {6:0.##} {7:0.##} Td (", x, y - 3, colW(c - 1), LineH, If(boolBold, "F2", "F1"), FontSize, tx, y))
                                For Each b In Ansi.GetBytes(s.Replace(vbCr, "").Replace(vbLf, " "))
                                    If b = &H28 OrElse b = &H29 OrElse b = &H5C Then ms.WriteByte(&H5C)
                                    If b >= 32 Then ms.WriteByte(b)
                                Next
                                Emit(ms, ") Tj ET Q" & vbLf)
                            End If
                            x += colW(c - 1)
                        Next
                    Next
                    pages.Add(ms.ToArray())
                Next
            Next
            If pages.Count = 0 Then Throw New System.Runtime.InteropServices.COMException("The page range selected is empty.")

            ' Objects: 1 catalog, 2 page tree, 3-4 fonts, 5 info, then a page and its content stream per page.
            Dim objs As New List(Of Byte())
            Dim kids = String.Join(" ", Enumerable.Range(0, pages.Count).Select(Function(i) (6 + 2 * i) & " 0 R"))
            objs.Add(Ansi.GetBytes("<< /Type /Catalog /Pages 2 0 R >>"))
            objs.Add(Ansi.GetBytes("<< /Type /Pages /Kids [" & kids & "] /Count " & pages.Count & " >>"))
            objs.Add(Ansi.GetBytes("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"))
            objs.Add(Ansi.GetBytes("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica-Bold /Encoding /WinAnsiEncoding >>"))
            objs.Add(Ansi.GetBytes("<< /Producer (Excel stand-in)" & If(strTitle Is Nothing, "", " /Title (" & PdfEscape(strTitle) & ")") & " >>"))
            For i = 0 To pages.Count - 1
                objs.Add(Ansi.GetBytes("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & PageW & " " & PageH & "] /Resources << /Font << /F1 3 0 R /F2 4 0 R >> >> /Contents " & (7 + 2 * i) & " 0 R >>"))
                Dim ms As New System.IO.MemoryStream()
                Emit(ms, "<< /Length " & pages(i).Length & " >>" & vbLf & "stream" & vbLf)
                ms.Write(pages(i), 0, pages(i).Length)
                Emit(ms, vbLf & "endstream")
                objs.Add(ms.ToArray())
            Next

            Using fs = System.IO.File.Create(strFile)
                Emit(fs, "%PDF-1.4" & vbLf)
                Dim offsets As New List(Of Long)
                For i = 0 To objs.Count - 1
                    offsets.Add(fs.Position)
                    Emit(fs, (i + 1) & " 0 obj" & vbLf)
                    fs.Write(objs(i), 0, objs(i).Length)
                    Emit(fs, vbLf & "endobj" & vbLf)
                Next
                Dim xref = fs.Position
                Dim sb As New StringBuilder("xref" & vbLf & "0 " & (objs.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each o In offsets
                    sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                sb.Append("trailer" & vbLf & "<< /Size " & (objs.Count + 1) & " /Root 1 0 R /Info 5 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
                Emit(fs, sb.ToString())
            End Using
        End Sub

        Private Sub Emit(s As System.IO.Stream, strText As String)
            Dim b = Ansi.GetBytes(strText)
            s.Write(b, 0, b.Length)
        End Sub

        Private Function PdfEscape(s As String) As String
            Return s.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
        End Function

        ''' <summary>Width in points of a number's text in Helvetica (digit 556, sign/point 278-584 per 1000 em).</summary>
        Private Function NumberWidth(s As String) As Double
            Dim w As Double = 0
            For Each ch In s
                w += If(Char.IsDigit(ch), 556, If(ch = "-"c, 333, If(ch = "E"c, 667, If(ch = "+"c, 584, 278))))
            Next
            Return w * FontSize / 1000
        End Function
    End Module

End Namespace
