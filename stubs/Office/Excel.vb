' Stand-in for Microsoft.Office.Interop.Excel (Application, Workbooks, Workbook, Sheets, Worksheet, Range, Font):
' cells live in memory; files are read and written by ExcelFiles.vb (NPOI) and ExcelPdf.vb.
Imports System.Globalization
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlFileFormat As Integer
        xlOpenXMLWorkbook = 51
        xlExcel8 = 56
    End Enum

    Public Enum XlFixedFormatType As Integer
        xlTypePDF = 0
    End Enum

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Private _visible As Boolean

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks

        Public ReadOnly Property Version As String
            Get
                ' A fixed value here, whereas Excel reports the version that is actually
                ' installed.
                Return "16.0"
            End Get
        End Property

        ''' <summary>Showing the application opens a copy of each open workbook with the desktop's viewer.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                ' Excel shows its own window, but this writes each open workbook to a new
                ' temporary folder and opens that copy, so edits made in the viewer never reach
                ' the Workbook object.
                If value AndAlso Not _visible Then
                    For Each wb As Workbook In Workbooks
                        Dim strExt = System.IO.Path.GetExtension(wb.Name).ToLowerInvariant()
                        If strExt <> ".xls" AndAlso strExt <> ".xlsx" Then strExt = ".xlsx"
                        Dim strDir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Excel", Guid.NewGuid().ToString("N"))
                        System.IO.Directory.CreateDirectory(strDir)
                        Dim strFile = System.IO.Path.Combine(strDir, System.IO.Path.GetFileNameWithoutExtension(wb.Name) & strExt)
                        ExcelFiles.Save(wb, strFile, If(strExt = ".xls", XlFileFormat.xlExcel8, XlFileFormat.xlOpenXMLWorkbook))
                        Desktop.Open(strFile)
                    Next
                End If
                _visible = value
            End Set
        End Property

        ''' <summary>Closes every workbook unsaved.</summary>
        Public Sub Quit()
            ' Excel's Quit asks about unsaved workbooks, but here every workbook is dropped
            ' without saving and without a prompt.
            For Each wb As Workbook In Workbooks.ToList()
                wb.Close(False)
            Next
            _visible = False
        End Sub
    End Class

    Public Class Workbooks
        Implements IEnumerable

        Friend ReadOnly List As New List(Of Workbook)
        Private ReadOnly _app As Application

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>Opens an .xls/.xlsx file, or a text file (.csv, .txt) split at Delimiter (a comma by default).</summary>
        Public Function Open(Filename As String, Optional [ReadOnly] As Object = Nothing, Optional Delimiter As Object = Nothing) As Workbook
            Filename = Paths.LocalPath(Filename)
            Dim wb As New Workbook(_app, System.IO.Path.GetFullPath(Filename))
            wb.ReadOnly = [ReadOnly] IsNot Nothing AndAlso CBool([ReadOnly])
            Select Case System.IO.Path.GetExtension(Filename).ToLowerInvariant()
                Case ".csv", ".txt"
                    Dim ws As New Worksheet(wb, System.IO.Path.GetFileNameWithoutExtension(Filename))
                    wb.Worksheets.List.Add(ws)
                    ExcelFiles.ReadText(ws, System.IO.File.ReadAllText(Filename), If(Delimiter Is Nothing, ",", CStr(Delimiter)))
                    wb.ActiveSheet = ws
                Case Else
                    ExcelFiles.Load(wb, Filename)
            End Select
            List.Add(wb)
            Return wb
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function

        Friend Function ToList() As List(Of Workbook)
            Return List.ToList()
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Application As Application
        Public ReadOnly Property Worksheets As New Sheets()
        Private _readOnly As Boolean
        Private _activeSheet As Object
        Private _fullName As String

        Public Property ActiveSheet As Object
            Get
                Return _activeSheet
            End Get
            Friend Set(value As Object)
                _activeSheet = value
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Friend Set(value As Boolean)
                _readOnly = value
            End Set
        End Property

        Public Property FullName As String
            Get
                Return _fullName
            End Get
            Friend Set(value As String)
                _fullName = value
            End Set
        End Property

        Friend Sub New(app As Application, strFullName As String)
            Application = app
            FullName = strFullName
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return System.IO.Path.GetFileName(FullName)
            End Get
        End Property

        ''' <summary>Writes the file (.xls, or .xlsx/.xlsm as Open XML, unless FileFormat says which); the workbook takes the new name.</summary>
        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing)
            Dim strFile = System.IO.Path.GetFullPath(Paths.LocalPath(CStr(Filename)))
            Dim fmt As XlFileFormat
            If FileFormat IsNot Nothing AndAlso CInt(FileFormat) <> -1 Then
                fmt = CType(CInt(FileFormat), XlFileFormat)
            ElseIf {".xlsx", ".xlsm"}.Contains(System.IO.Path.GetExtension(strFile).ToLowerInvariant()) Then
                fmt = XlFileFormat.xlOpenXMLWorkbook
            Else
                fmt = XlFileFormat.xlExcel8
            End If
            ExcelFiles.Save(Me, strFile, fmt)
            FullName = strFile
            [ReadOnly] = False
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            ' Excel prompts when SaveChanges is omitted and the workbook has changes, but here an
            ' omitted or False value closes without saving, and a read-only workbook is never
            ' saved.
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) AndAlso Not [ReadOnly] Then SaveAs(FullName)
            Application.Workbooks.List.Remove(Me)
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable

        Friend ReadOnly List As New List(Of Worksheet)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                ' Here an unknown name throws InvalidOperationException and an index out of range
                ' throws ArgumentOutOfRangeException, where Excel raises a COMException.
                If TypeOf Index Is String Then Return List.First(Function(w) String.Equals(w.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Return List(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend Const MaxRow As Integer = 1048576
        Friend Const MaxCol As Integer = 16384

        ' Cell values by Key(row, col); bold areas in order (the last one covering a cell wins); column widths in characters.
        Friend ReadOnly Values As New Dictionary(Of Long, Object)
        Friend ReadOnly BoldAreas As New List(Of Tuple(Of Integer, Integer, Integer, Integer, Boolean))
        Friend ReadOnly ColumnWidths As New Dictionary(Of Integer, Double)
        Private _name As String

        Friend Sub New(wb As Workbook, strName As String)
            Parent = wb
            _name = strName
        End Sub

        Public ReadOnly Property Parent As Workbook

        ''' <summary>Excel's rules: 1-31 characters, none of : \ / ? * [ ], unique in the workbook.</summary>
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) OrElse value.Length > 31 OrElse value.IndexOfAny(":\/?*[]".ToCharArray()) >= 0 Then
                    Throw New COMException("The sheet name '" & value & "' is not valid.")
                End If
                If Parent.Worksheets.List.Any(Function(w) w IsNot Me AndAlso String.Equals(w.Name, value, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New COMException("That name is already taken. Try a different one.")
                End If
                _name = value
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRow, MaxCol, RangeMode.Cells)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, MaxRow, MaxCol, RangeMode.Rows)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, MaxRow, MaxCol, RangeMode.Columns)
            End Get
        End Property

        ''' <summary>The rectangle between two cells.</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                ' Only Range objects are accepted here, so an A1-style string such as "A1:B2",
                ' which Excel takes, fails the conversion with InvalidCastException.
                Dim a As Range = Cell1, b As Range = If(Cell2, Cell1)
                Return New Range(Me, Math.Min(a.Row, b.Row), Math.Min(a.Column, b.Column), Math.Max(a._r2, b._r2), Math.Max(a._c2, b._c2), RangeMode.Cells)
            End Get
        End Property

        ''' <summary>Copies the sheet (cells, bold, widths) into the workbook of Before or After, next to that sheet; the copy becomes its active sheet.</summary>
        Public Sub Copy(Optional Before As Object = Nothing, Optional After As Object = Nothing)
            Dim wsAt As Worksheet = If(Before, After)
            ' Excel's Copy with neither argument puts the copy in a new workbook, but this stub
            ' throws instead.
            If wsAt Is Nothing Then Throw New COMException("Copy needs Before or After.")
            Dim wb = wsAt.Parent
            Dim strName = _name
            Dim n = 2
            While wb.Worksheets.List.Any(Function(w) String.Equals(w.Name, strName, StringComparison.OrdinalIgnoreCase))
                Dim strSuffix = " (" & n & ")"
                strName = Left(_name, 31 - strSuffix.Length) & strSuffix
                n += 1
            End While
            Dim ws As New Worksheet(wb, strName)
            For Each kv In Values : ws.Values(kv.Key) = kv.Value : Next
            ws.BoldAreas.AddRange(BoldAreas)
            For Each kv In ColumnWidths : ws.ColumnWidths(kv.Key) = kv.Value : Next
            wb.Worksheets.List.Insert(wb.Worksheets.List.IndexOf(wsAt) + If(Before Is Nothing, 1, 0), ws)
            wb.ActiveSheet = ws
        End Sub

        ''' <summary>Writes the sheet's cells to a PDF file (Type 0 = PDF). From/To are 1-based page numbers.</summary>
        Public Sub ExportAsFixedFormat(Type As XlFixedFormatType, Optional Filename As Object = Nothing, Optional Quality As Object = Nothing,
                                       Optional IncludeDocProperties As Object = Nothing, Optional IgnorePrintAreas As Object = Nothing,
                                       Optional From As Object = Nothing, Optional [To] As Object = Nothing, Optional OpenAfterPublish As Object = Nothing)
            ' Excel can also export XPS (type 1), but only PDF is supported here.
            If Type <> XlFixedFormatType.xlTypePDF Then Throw New COMException("Only PDF (type 0) can be exported.")
            Dim strFile As String = If(Filename Is Nothing, System.IO.Path.ChangeExtension(Parent.FullName, ".pdf"), Paths.LocalPath(CStr(Filename)))
            Dim strTitle As String = If(IncludeDocProperties IsNot Nothing AndAlso CBool(IncludeDocProperties), Parent.Name & " - " & _name, Nothing)
            ExcelPdf.Write(Me, strFile, strTitle, If(From Is Nothing, 1, CInt(From)), If([To] Is Nothing, Integer.MaxValue, CInt([To])))
            If OpenAfterPublish IsNot Nothing AndAlso CBool(OpenAfterPublish) Then Desktop.Open(strFile)
        End Sub

        Friend Shared Function Key(intRow As Integer, intCol As Integer) As Long
            Return CLng(intRow) * 65536 + intCol
        End Function

        Friend ReadOnly Property LastRow As Integer
            Get
                Return If(Values.Count = 0, 0, CInt(Values.Keys.Max() \ 65536))
            End Get
        End Property

        Friend ReadOnly Property LastCol As Integer
            Get
                Return If(Values.Count = 0, 0, Values.Keys.Max(Function(k) CInt(k Mod 65536)))
            End Get
        End Property

        Friend Function GetValue(intRow As Integer, intCol As Integer) As Object
            Dim o As Object = Nothing
            Values.TryGetValue(Key(intRow, intCol), o)
            Return o
        End Function

        Friend Sub SetValue(intRow As Integer, intCol As Integer, value As Object)
            If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                Values.Remove(Key(intRow, intCol))
            Else
                Values(Key(intRow, intCol)) = value
            End If
        End Sub

        ''' <summary>The cell as Excel's General format shows it.</summary>
        Friend Function GetText(intRow As Integer, intCol As Integer) As String
            Dim o = GetValue(intRow, intCol)
            If o Is Nothing Then Return ""
            If TypeOf o Is Double Then Return CDbl(o).ToString("G10", CultureInfo.CurrentCulture)
            If TypeOf o Is Boolean Then Return If(CBool(o), "TRUE", "FALSE")
            ' Excel's Text follows each cell's number format, but here no number format is kept,
            ' so doubles, booleans and dates go through these fixed rules, dates in the current
            ' culture.
            If TypeOf o Is Date Then Return CDate(o).ToString(If(CDate(o).TimeOfDay = TimeSpan.Zero, "d", "g"), CultureInfo.CurrentCulture)
            Return o.ToString()
        End Function

        Friend Function IsBold(intRow As Integer, intCol As Integer) As Boolean
            For i = BoldAreas.Count - 1 To 0 Step -1
                Dim a = BoldAreas(i)
                If intRow >= a.Item1 AndAlso intCol >= a.Item2 AndAlso intRow <= a.Item3 AndAlso intCol <= a.Item4 Then Return a.Item5
            Next
            Return False
        End Function

        Friend Function GetColumnWidth(intCol As Integer) As Double
            Dim d As Double
            Return If(ColumnWidths.TryGetValue(intCol, d), d, 8.43)
        End Function
    End Class

    Friend Enum RangeMode
        Cells
        Rows
        Columns
    End Enum

    ''' <summary>A rectangle of cells (R1, C1)-(R2, C2); Rows/Columns ranges index by row or column.</summary>
    Public Class Range
        Private ReadOnly _ws As Worksheet
        Friend ReadOnly _r1, _c1, _r2, _c2 As Integer
        Private ReadOnly _mode As RangeMode

        Friend Sub New(ws As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, mode As RangeMode)
            _ws = ws : _r1 = r1 : _c1 = c1 : _r2 = r2 : _c2 = c2 : _mode = mode
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return _r1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return _c1
            End Get
        End Property

        ''' <summary>Item(row, column) relative to the range; Item(i) is the i-th row, column or cell (across, then down).</summary>
        Default Public ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
            Get
                Dim i = CInt(RowIndex)
                If ColumnIndex IsNot Nothing Then Return New Range(_ws, _r1 + i - 1, _c1 + CInt(ColumnIndex) - 1, _r1 + i - 1, _c1 + CInt(ColumnIndex) - 1, RangeMode.Cells)
                Select Case _mode
                    Case RangeMode.Rows : Return New Range(_ws, _r1 + i - 1, _c1, _r1 + i - 1, _c2, RangeMode.Rows)
                    Case RangeMode.Columns : Return New Range(_ws, _r1, _c1 + i - 1, _r2, _c1 + i - 1, RangeMode.Columns)
                    Case Else
                        Dim w = _c2 - _c1 + 1
                        Return Item((i - 1) \ w + 1, (i - 1) Mod w + 1)
                End Select
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(_ws, _r1, _c1, _r2, _c2, RangeMode.Columns)
            End Get
        End Property

        Public ReadOnly Property Count As Long
            Get
                Select Case _mode
                    Case RangeMode.Rows : Return _r2 - _r1 + 1
                    Case RangeMode.Columns : Return _c2 - _c1 + 1
                    Case Else : Return CLng(_r2 - _r1 + 1) * (_c2 - _c1 + 1)
                End Select
            End Get
        End Property

        ''' <summary>The top-left cell's value; setting it fills every cell of the range.</summary>
        Public Property Value As Object
            Get
                ' For a multi-cell range Excel returns a two-dimensional array, but this getter
                ' gives only the top-left cell's value.
                Return _ws.GetValue(_r1, _c1)
            End Get
            Set(value As Object)
                For r = _r1 To _r2
                    For c = _c1 To _c2
                        _ws.SetValue(r, c, value)
                    Next
                Next
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(_ws, _r1, _c1, _r2, _c2)
            End Get
        End Property

        ''' <summary>Width of the first column in characters; setting it sets every column of the range (0-255).</summary>
        Public Property ColumnWidth As Object
            Get
                ' Excel returns Null when the range's columns differ in width, but here the first
                ' column's width is returned regardless.
                Return _ws.GetColumnWidth(_c1)
            End Get
            Set(value As Object)
                Dim d = CDbl(value)
                If d < 0 OrElse d > 255 Then Throw New COMException("Unable to set the ColumnWidth property of the Range class")
                For c = _c1 To _c2
                    _ws.ColumnWidths(c) = d
                Next
            End Set
        End Property

        ''' <summary>Fits each column of the range to the longest text in the range's rows (columns without text keep their width).</summary>
        Public Sub AutoFit()
            ' Widths are estimated from character counts, with bold adding 10%, rather than
            ' measured in the cell's font as Excel does, so the results only approximate Excel's.
            Dim lastCol = Math.Min(_c2, _ws.LastCol)
            Dim lastRow = Math.Min(_r2, _ws.LastRow)
            For c = _c1 To lastCol
                Dim dblWidth As Double = 0
                For r = _r1 To lastRow
                    Dim s = _ws.GetText(r, c)
                    If s <> "" Then dblWidth = Math.Max(dblWidth, s.Split(ControlChars.Lf).Max(Function(l) l.Length) * If(_ws.IsBold(r, c), 1.1, 1.0) + 0.71)
                Next
                If dblWidth > 0 Then _ws.ColumnWidths(c) = Math.Min(255, Math.Round(dblWidth, 2))
            Next
        End Sub
    End Class

    Public Class Font
        Private ReadOnly _ws As Worksheet
        Private ReadOnly _r1, _c1, _r2, _c2 As Integer

        Friend Sub New(ws As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            _ws = ws : _r1 = r1 : _c1 = c1 : _r2 = r2 : _c2 = c2
        End Sub

        Public Property Bold As Object
            Get
                ' Excel returns Null when the range mixes bold and normal cells, but here only the
                ' top-left cell decides.
                Return _ws.IsBold(_r1, _c1)
            End Get
            Set(value As Object)
                _ws.BoldAreas.Add(Tuple.Create(_r1, _c1, _r2, _c2, CBool(value)))
            End Set
        End Property
    End Class

End Namespace
