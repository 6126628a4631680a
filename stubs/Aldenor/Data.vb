' Stands in for the Aldenor framework (Aldenor.Data, Aldenor.Data.Sql): data rows, tables and the database connection.
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Aldenor.Data

    Public Module SwDataRow

        ' Third argument: the value for a null, empty or unreadable field; fourth: the value when the column is missing.
        Private Function RawValue(row As DataRow, col As String, ByRef missing As Boolean) As Object
            missing = row Is Nothing OrElse row.Table Is Nothing OrElse Not row.Table.Columns.Contains(col)
            If missing Then Return Nothing
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached AndAlso Not row.HasVersion(DataRowVersion.Default) Then Return Nothing
            Dim value As Object = row(col)
            If value Is DBNull.Value OrElse value Is Nothing Then Return Nothing
            Return value
        End Function

        <Extension>
        Public Function GetStringValue(row As DataRow, col As String, Optional dflt As String = "", Optional dfltIfMissing As String = "") As String
            Dim missing As Boolean
            Dim value As Object = RawValue(row, col, missing)
            If missing Then Return dfltIfMissing
            If value Is Nothing Then Return dflt
            Return value.ToString()
        End Function

        <Extension>
        Public Function GetIntegerValue(row As DataRow, col As String, Optional dflt As Integer = 0, Optional dfltIfMissing As Integer = 0) As Integer
            Dim missing As Boolean
            Dim value As Object = RawValue(row, col, missing)
            If missing Then Return dfltIfMissing
            If value Is Nothing Then Return dflt
            If TypeOf value Is Boolean Then Return If(CBool(value), -1, 0)
            Dim d As Double
            If TypeOf value Is String Then
                If Not Double.TryParse(CStr(value), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CurrentCulture, d) Then Return dflt
            Else
                Try : d = Convert.ToDouble(value) : Catch : Return dflt : End Try
            End If
            If d > Integer.MaxValue OrElse d < Integer.MinValue Then Return dflt
            Return CInt(d)
        End Function

        <Extension>
        Public Function GetDoubleValue(row As DataRow, col As String, Optional dflt As Double = 0, Optional dfltIfMissing As Double = 0) As Double
            Dim missing As Boolean
            Dim value As Object = RawValue(row, col, missing)
            If missing Then Return dfltIfMissing
            If value Is Nothing Then Return dflt
            If TypeOf value Is String Then Return Types.SwDouble.Parse(CStr(value), dflt)
            Try : Return Convert.ToDouble(value) : Catch : Return dflt : End Try
        End Function

        <Extension>
        Public Function GetBooleanValue(row As DataRow, col As String, Optional dflt As Boolean = False, Optional dfltIfMissing As Boolean = False) As Boolean
            Dim missing As Boolean
            Dim value As Object = RawValue(row, col, missing)
            If missing Then Return dfltIfMissing
            If value Is Nothing Then Return dflt
            If TypeOf value Is String Then
                Dim s As String = CStr(value).Trim()
                If s = "" Then Return dflt
                Dim d As Double
                If Double.TryParse(s, d) Then Return d <> 0
                Dim b As Boolean
                If Boolean.TryParse(s, b) Then Return b
                Return dflt
            End If
            Try : Return Convert.ToBoolean(value) : Catch : Return dflt : End Try
        End Function

        <Extension>
        Public Function GetGuidValue(row As DataRow, col As String) As Guid
            Dim missing As Boolean
            Dim value As Object = RawValue(row, col, missing)
            If value Is Nothing Then Return Guid.Empty
            If TypeOf value Is Guid Then Return CType(value, Guid)
            Dim g As Guid
            If Guid.TryParse(value.ToString(), g) Then Return g
            Return Guid.Empty
        End Function

        Public Function GetDateValue(row As DataRow, col As String) As DateTime
            Dim missing As Boolean
            Dim value As Object = RawValue(row, col, missing)
            If value Is Nothing Then Return Types.SwDate.EmptyDate
            If TypeOf value Is DateTime Then Return CDate(value)
            Return Types.SwDate.Parse(value.ToString(), False)
        End Function

        Public Function GetEnumValue(Of T)(row As DataRow, col As String, Optional dflt As T = Nothing, Optional dfltIfMissing As T = Nothing) As T
            Dim missing As Boolean
            Dim value As Object = RawValue(row, col, missing)
            If missing Then Return dfltIfMissing
            If value Is Nothing Then Return dflt
            Return Types.SwEnum.Parse(Of T)(value.ToString(), dflt)
        End Function

        Public Function CloneRow(row As DataRow) As DataRow
            If row Is Nothing Then Return Nothing
            Dim copy As DataRow = row.Table.NewRow()
            copy.ItemArray = row.ItemArray
            Return copy
        End Function

    End Module

    Public Enum SwDbNetProvider
        Ace
    End Enum

    ''' <summary>A database file opened through SQLite. Access SQL as the program writes it is rewritten to SQLite first.</summary>
    Public Class SwDbConnection

        Public Sub New(strFileName As String)
            FileName = strFileName
        End Sub

        Public ReadOnly Property FileName As String
        Public Property Password As String
        Public Property NetProvider As SwDbNetProvider

        Public Function ExecuteDataTable(sql As String, ByRef strError As String) As DataTable
            Return ExecuteDataTable(sql, "Table", strError)
        End Function

        Public Function ExecuteDataTable(sql As String, tableName As String, ByRef strError As String) As DataTable
            strError = ""
            Try
                Using conn As SqliteConnection = Open(), cmd As New SqliteCommand(AccessSql.ToSqlite(sql), conn), adapter As New SqliteDataAdapter(cmd)
                    Dim dt As New DataTable(tableName)
                    adapter.Fill(dt)
                    Return dt
                End Using
            Catch ex As Exception
                strError = ex.Message
                Return Nothing
            End Try
        End Function

        Public Function GetDataTable(tableName As String, sql As String, Optional ByRef strError As String = "") As DataTable
            Return ExecuteDataTable(sql, tableName, strError)
        End Function

        Public Function ExecuteDataRow(sql As String, tableName As String, Optional ByRef strError As String = "") As DataRow
            Dim dt As DataTable = ExecuteDataTable(sql, tableName, strError)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        End Function

        Public Function ExecuteNonQuery(sql As String, ByRef strError As String) As Integer
            strError = ""
            Try
                Using conn As SqliteConnection = Open(), cmd As New SqliteCommand(AccessSql.ToSqlite(sql), conn)
                    Return cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                strError = ex.Message
                Return -1
            End Try
        End Function

        Private Function ExecuteScalar(sql As String, ByRef strError As String) As Object
            strError = ""
            Try
                Using conn As SqliteConnection = Open(), cmd As New SqliteCommand(AccessSql.ToSqlite(sql), conn)
                    Dim value As Object = cmd.ExecuteScalar()
                    Return If(value Is DBNull.Value, Nothing, value)
                End Using
            Catch ex As Exception
                strError = ex.Message
                Return Nothing
            End Try
        End Function

        Public Function ExecuteScalarInteger(sql As String, ByRef strError As String) As Integer
            Dim value As Object = ExecuteScalar(sql, strError)
            If value Is Nothing Then Return 0
            Try : Return Convert.ToInt32(value) : Catch ex As Exception : strError = ex.Message : Return 0 : End Try
        End Function

        Public Function ExecuteScalarString(sql As String, ByRef strError As String, dflt As String) As String
            Dim value As Object = ExecuteScalar(sql, strError)
            If value Is Nothing Then Return dflt
            Return value.ToString()
        End Function

        Private Function Open() As SqliteConnection
            Dim path As String = FileName
            If Not System.IO.File.Exists(path) AndAlso System.IO.Path.DirectorySeparatorChar = "/"c Then path = path.Replace("\"c, "/"c)
            If Not System.IO.File.Exists(path) Then Throw New System.IO.FileNotFoundException("Database file not found: " & FileName)
            AccessLike.Register()
            Dim conn As New SqliteConnection("Data Source=" & path & ";Version=3")
            conn.Open()
            Return conn
        End Function

    End Class

    ''' <summary>LIKE as Access matches it: % and _ wildcards, [...] and [!...] character classes, case-insensitive.</summary>
    <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class AccessLike
        Inherits SqliteFunction

        Private Shared registered As Boolean
        Private Shared ReadOnly cache As New Dictionary(Of String, Regex)

        Friend Shared Sub Register()
            If registered Then Return
            SqliteFunction.RegisterFunction(GetType(AccessLike))
            registered = True
        End Sub

        Public Overrides Function Invoke(args() As Object) As Object
            If args(0) Is Nothing OrElse args(0) Is DBNull.Value OrElse args(1) Is Nothing OrElse args(1) Is DBNull.Value Then Return DBNull.Value
            Dim pattern As String = args(0).ToString()
            Dim re As Regex = Nothing
            SyncLock cache
                If Not cache.TryGetValue(pattern, re) Then
                    re = New Regex(ToRegex(pattern), RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                    cache(pattern) = re
                End If
            End SyncLock
            Return If(re.IsMatch(args(1).ToString()), 1, 0)
        End Function

        Private Shared Function ToRegex(pattern As String) As String
            Dim sb As New StringBuilder("^")
            Dim i As Integer = 0
            While i < pattern.Length
                Dim c As Char = pattern(i)
                Select Case c
                    Case "%"c : sb.Append(".*")
                    Case "_"c : sb.Append(".")
                    Case "["c
                        Dim close As Integer = pattern.IndexOf("]"c, i + 1)
                        If close < 0 Then
                            sb.Append("\[")
                        Else
                            Dim body As String = pattern.Substring(i + 1, close - i - 1)
                            If body.StartsWith("!") Then body = "^" & body.Substring(1)
                            sb.Append("[").Append(body.Replace("\", "\\")).Append("]")
                            i = close
                        End If
                    Case Else : sb.Append(Regex.Escape(c.ToString()))
                End Select
                i += 1
            End While
            Return sb.Append("$").ToString()
        End Function
    End Class

    ''' <summary>Rewrites the Access dialect the program sends into SQLite, outside string literals only.</summary>
    Friend Module AccessSql

        Private ReadOnly reDate As New Regex("#(\d{1,2})/(\d{1,2})/(\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2}))?)?#")
        Private ReadOnly reTop As New Regex("\bSELECT(\s+DISTINCT)?\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)

        Public Function ToSqlite(sql As String) As String
            Dim parts As List(Of String) = Split(sql)
            ' Even indexes are code, odd indexes are literals.
            For k As Integer = 0 To parts.Count - 1 Step 2
                Dim code As String = parts(k)
                code = reDate.Replace(code, Function(m) String.Format("'{0}-{1:00}-{2:00} {3:00}:{4:00}:{5:00}'",
                    m.Groups(3).Value, CInt(m.Groups(1).Value), CInt(m.Groups(2).Value), Val(m.Groups(4).Value), Val(m.Groups(5).Value), Val(m.Groups(6).Value)))
                code = Regex.Replace(code, "\bDISTINCTROW\b", "DISTINCT", RegexOptions.IgnoreCase)
                code = Regex.Replace(code, "\bTrue\b", "-1", RegexOptions.IgnoreCase)
                code = Regex.Replace(code, "\bFalse\b", "0", RegexOptions.IgnoreCase)
                code = Regex.Replace(code, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
                code = Regex.Replace(code, "\bGetDate\(\)", "datetime('now','localtime')", RegexOptions.IgnoreCase)
                ' + next to a string literal joins strings.
                If k > 0 Then code = Regex.Replace(code, "^(\s*)\+", "$1||")
                If k < parts.Count - 1 Then code = Regex.Replace(code, "\+(\s*)$", "||$1")
                parts(k) = code
            Next
            Return MoveTopToLimit(parts)
        End Function

        ' SELECT TOP n ... becomes SELECT ... LIMIT n at the end of the same (sub)query.
        Private Function MoveTopToLimit(parts As List(Of String)) As String
            Dim result As String = String.Join("", parts)
            Do
                ' Find the first TOP outside literals.
                Dim offset As Integer = 0, found As Match = Nothing, foundAt As Integer = -1
                For k As Integer = 0 To parts.Count - 1
                    If k Mod 2 = 0 Then
                        Dim m As Match = reTop.Match(parts(k))
                        If m.Success Then found = m : foundAt = offset + m.Index : Exit For
                    End If
                    offset += parts(k).Length
                Next
                If found Is Nothing Then Return result
                Dim n As String = found.Groups(2).Value
                Dim replacement As String = "SELECT" & found.Groups(1).Value & " "
                result = result.Substring(0, foundAt) & replacement & result.Substring(foundAt + found.Length)
                ' Find the end of this query: a closing parenthesis at its depth, a ';' or the end of the text.
                Dim depth As Integer = 0, pos As Integer = foundAt + replacement.Length, inLiteral As Boolean = False
                Dim endAt As Integer = result.Length
                While pos < result.Length
                    Dim c As Char = result(pos)
                    If c = "'"c Then
                        inLiteral = Not inLiteral
                    ElseIf Not inLiteral Then
                        If c = "("c Then
                            depth += 1
                        ElseIf c = ")"c Then
                            If depth = 0 Then endAt = pos : Exit While
                            depth -= 1
                        ElseIf c = ";"c AndAlso depth = 0 Then
                            endAt = pos : Exit While
                        End If
                    End If
                    pos += 1
                End While
                result = result.Substring(0, endAt).TrimEnd() & " LIMIT " & n & If(endAt < result.Length, " ", "") & result.Substring(endAt)
                ' Re-split for the next TOP.
                parts = Split(result)
            Loop
        End Function

        ' Splits into code and 'string literal' parts: even indexes are code, odd ones literals ('' inside a literal gives an empty code part).
        Private Function Split(sql As String) As List(Of String)
            Dim parts As New List(Of String)
            Dim start As Integer = 0, inLiteral As Boolean = False
            For i As Integer = 0 To sql.Length - 1
                If sql(i) = "'"c Then
                    If inLiteral Then
                        parts.Add(sql.Substring(start, i - start + 1)) : start = i + 1
                    Else
                        parts.Add(sql.Substring(start, i - start)) : start = i
                    End If
                    inLiteral = Not inLiteral
                End If
            Next
            parts.Add(sql.Substring(start))
            Return parts
        End Function

    End Module

    ''' <summary>An indexed lookup over a DataTable.</summary>
    Public Class SwLookupTable

        Private ReadOnly indexes As New Dictionary(Of String, Dictionary(Of String, DataRow))(StringComparer.OrdinalIgnoreCase)

        Public Sub New(dt As DataTable)
            DataTable = dt
        End Sub

        Public ReadOnly Property DataTable As DataTable
        Public ReadOnly Property CustomProperties As New Microsoft.VisualBasic.Collection
        Public Property IgnoreErrors As Boolean

        Public Sub CreateIndex(col As String, Optional caseSensitive As Boolean = True)
            Dim index As New Dictionary(Of String, DataRow)(If(caseSensitive, StringComparer.Ordinal, StringComparer.OrdinalIgnoreCase))
            If DataTable IsNot Nothing AndAlso DataTable.Columns.Contains(col) Then
                For Each row As DataRow In DataTable.Rows
                    Dim key As String = row(col).ToString()
                    If Not index.ContainsKey(key) Then index.Add(key, row)
                Next
            End If
            indexes(col) = index
        End Sub

        Public Function FindRow(col As String, value As String, Optional ByRef strError As String = "") As DataRow
            Return Find(col, value, False, strError)
        End Function

        Public Function FindRowCaseInsensitive(col As String, value As String, Optional ByRef strError As String = "") As DataRow
            Return Find(col, value, True, strError)
        End Function

        Private Function Find(col As String, value As String, ignoreCase As Boolean, ByRef strError As String) As DataRow
            strError = ""
            If DataTable Is Nothing OrElse Not DataTable.Columns.Contains(col) Then
                If Not IgnoreErrors Then strError = "Column not found: " & col
                Return Nothing
            End If
            Dim index As Dictionary(Of String, DataRow) = Nothing
            If indexes.TryGetValue(col, index) Then
                Dim row As DataRow = Nothing
                If index.TryGetValue(value, row) Then Return row
                If Not ignoreCase OrElse index.Comparer Is StringComparer.OrdinalIgnoreCase Then Return Nothing
            End If
            Dim cmp As StringComparison = If(ignoreCase, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)
            For Each row As DataRow In DataTable.Rows
                If String.Equals(row(col).ToString(), value, cmp) Then Return row
            Next
            Return Nothing
        End Function

    End Class

    Public Class SwDataTable

        ''' <summary>Adds a column given as "Name:Type" (String, Integer, Double, Boolean, Date ...).</summary>
        Public Shared Sub AddDataColumn(dt As DataTable, nameAndType As String, separator As String)
            Dim pieces() As String = nameAndType.Split(New String() {separator}, 2, StringSplitOptions.None)
            Dim t As Type = GetType(String)
            If pieces.Length > 1 Then
                Select Case pieces(1).Trim().ToLowerInvariant()
                    Case "integer", "int", "int32" : t = GetType(Integer)
                    Case "long", "int64" : t = GetType(Long)
                    Case "double", "single", "decimal" : t = GetType(Double)
                    Case "boolean", "bool" : t = GetType(Boolean)
                    Case "date", "datetime" : t = GetType(DateTime)
                End Select
            End If
            If Not dt.Columns.Contains(pieces(0)) Then dt.Columns.Add(pieces(0), t)
        End Sub

        Public Shared Function HasColumn(dt As DataTable, col As String) As Boolean
            Return dt IsNot Nothing AndAlso dt.Columns.Contains(col)
        End Function

        ''' <summary>The table as CSV text, a header row first, each value quoted, rows joined by new lines.</summary>
        Public Shared Function ToCsvString(dt As DataTable, Optional b1 As Boolean = False, Optional o As Object = Nothing, Optional b2 As Boolean = False,
                                           Optional firstRow As Integer = 0, Optional lastRow As Integer = -1, Optional b3 As Boolean = False, Optional separator As String = "; ") As String
            Dim quote As Func(Of Object, String) = Function(v) """" & If(v Is Nothing OrElse v Is DBNull.Value, "", v.ToString()).Replace("""", """""") & """"
            Dim sep As String = separator.Trim()
            If sep = "" Then sep = separator
            Dim sb As New StringBuilder()
            sb.AppendLine(String.Join(sep, dt.Columns.Cast(Of DataColumn)().Select(Function(c) quote(c.ColumnName))))
            Dim last As Integer = If(lastRow < 0, dt.Rows.Count - 1, Math.Min(lastRow, dt.Rows.Count - 1))
            For r As Integer = Math.Max(0, firstRow) To last
                sb.AppendLine(String.Join(sep, dt.Rows(r).ItemArray.Select(Function(v) quote(v))))
            Next
            Return sb.ToString()
        End Function

    End Class

End Namespace

Namespace Aldenor.Data.Sql

    Public Class SwParameter
        Public Sub New(name As String, value As String)
            ParameterName = name
            ParameterValue = value
        End Sub
        Public ReadOnly Property ParameterName As String
        Public ReadOnly Property ParameterValue As String
    End Class

    Public Class SwParameterCollection
        Inherits List(Of SwParameter)

        ''' <summary>Parses "A=1|B=2" into parameters; an item without the value separator becomes a name with an empty value.</summary>
        Public Shared Function FromString(s As String, Optional itemSep As String = "|", Optional valueSep As String = "=", Optional b As Boolean = False) As SwParameterCollection
            Dim list As New SwParameterCollection()
            If String.IsNullOrEmpty(s) Then Return list
            For Each item As String In s.Split(New String() {itemSep}, StringSplitOptions.RemoveEmptyEntries)
                Dim pair() As String = item.Split(New String() {valueSep}, 2, StringSplitOptions.None)
                list.Add(New SwParameter(pair(0).Trim(), If(pair.Length > 1, pair(1).Trim(), "")))
            Next
            Return list
        End Function
    End Class

End Namespace
