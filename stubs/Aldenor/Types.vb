' Stands in for the Aldenor framework (Aldenor.Types): string, number, date and enum helpers.
Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Aldenor.Types

    Public Module SwString

        Public Function IIf(cond As Boolean, a As String, b As String) As String
            Return If(cond, a, b)
        End Function

        ''' <summary>A quoted SQL text literal.</summary>
        Public Function StrSql(s As String) As String
            Return "'" & If(s, "").Replace("'", "''") & "'"
        End Function

        ''' <summary>A date literal: #MM/dd/yyyy HH:mm:ss# for Access, otherwise 'yyyy-MM-dd HH:mm:ss'.</summary>
        Public Function StrSqlDate(dt As DateTime, boolMsAccess As Boolean) As String
            If boolMsAccess Then Return "#" & dt.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#"
            Return "'" & dt.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End Function

        ''' <summary>One value of a VALUES list: the literal followed by ", " unless it is the last one.</summary>
        Public Function StrSqlParam(value As Object, boolMsAccess As Boolean, Optional boolLast As Boolean = False) As String
            Dim literal As String
            If value Is Nothing OrElse value Is DBNull.Value Then
                literal = "NULL"
            ElseIf TypeOf value Is DateTime Then
                literal = StrSqlDate(CDate(value), boolMsAccess)
            ElseIf TypeOf value Is Boolean Then
                literal = If(CBool(value), "-1", "0")
            ElseIf TypeOf value Is String OrElse TypeOf value Is Char OrElse TypeOf value Is Guid Then
                literal = StrSql(value.ToString())
            Else
                literal = Convert.ToString(value, CultureInfo.InvariantCulture)
            End If
            Return literal & If(boolLast, "", ", ")
        End Function

        Public Function StrLeftBeforeString(s As String, find As String, Optional ifNotFound As String = Nothing) As String
            Dim pos As Integer = If(s, "").IndexOf(find, StringComparison.Ordinal)
            If pos < 0 Then Return If(ifNotFound, s)
            Return s.Substring(0, pos)
        End Function

        Public Function StrLeftBeforeLastString(s As String, find As String) As String
            Dim pos As Integer = If(s, "").LastIndexOf(find, StringComparison.Ordinal)
            If pos < 0 Then Return s
            Return s.Substring(0, pos)
        End Function

        Public Function StrRightAfterString(s As String, find As String, Optional ifNotFound As String = "") As String
            Dim pos As Integer = If(s, "").IndexOf(find, StringComparison.Ordinal)
            If pos < 0 Then Return ifNotFound
            Return s.Substring(pos + find.Length)
        End Function

        Public Function StrRightAfterLastString(s As String, find As String, Optional ifNotFound As String = "") As String
            Dim pos As Integer = If(s, "").LastIndexOf(find, StringComparison.Ordinal)
            If pos < 0 Then Return ifNotFound
            Return s.Substring(pos + find.Length)
        End Function

        ''' <summary>The text between the first start delimiter and the next end delimiter (to the end when there is none); "" when the start is missing.</summary>
        Public Function StrFindInsideDelimiters(s As String, startDelim As String, endDelim As String) As String
            Dim first As Integer = If(s, "").IndexOf(startDelim, StringComparison.Ordinal)
            If first < 0 Then Return ""
            first += startDelim.Length
            Dim last As Integer = s.IndexOf(endDelim, first, StringComparison.Ordinal)
            If last < 0 Then last = s.Length
            Return s.Substring(first, last - first)
        End Function

        Public Function StrSplitToList(s As String, sep As String) As List(Of String)
            If String.IsNullOrEmpty(s) Then Return New List(Of String)
            Return s.Split(New String() {sep}, StringSplitOptions.None).ToList()
        End Function

        ''' <summary>The numbers in a separated list; empty or non-numeric items are skipped.</summary>
        Public Function StrSplitToIntegerList(s As String, sep As String) As List(Of Integer)
            Dim list As New List(Of Integer)
            For Each item As String In StrSplitToList(s, sep)
                Dim n As Integer
                If Integer.TryParse(item.Trim(), n) Then list.Add(n)
            Next
            Return list
        End Function

        ''' <summary>"UnitedStates" becomes "United States": a space before each capital or digit run that follows a lower-case letter.</summary>
        Public Function StrUncram(s As String) As String
            If String.IsNullOrEmpty(s) Then Return ""
            Return Regex.Replace(s.Replace("_", " "), "(?<=[a-z])(?=[A-Z0-9])|(?<=[A-Z])(?=[A-Z][a-z])|(?<=[0-9])(?=[A-Za-z])", " ")
        End Function

        ''' <summary>The inverse of StrUncram: spaces removed.</summary>
        Public Function StrCram(s As String) As String
            Return If(s, "").Replace(" ", "")
        End Function

        Public Function StrDigits(s As String) As String
            Return New String(If(s, "").Where(Function(c) Char.IsDigit(c)).ToArray())
        End Function

        Public Function StrChopLeft(s As String, n As Integer) As String
            If s Is Nothing OrElse s.Length <= n Then Return ""
            Return s.Substring(n)
        End Function

        Public Function StrDeleteRight(s As String, n As Integer) As String
            If s Is Nothing OrElse s.Length <= n Then Return ""
            Return s.Substring(0, s.Length - n)
        End Function

        Public Function StrEnsurePrefix(s As String, prefix As String) As String
            If If(s, "").StartsWith(prefix, StringComparison.OrdinalIgnoreCase) Then Return s
            Return prefix & s
        End Function

        Public Function StrEnsureSuffix(s As String, suffix As String, Optional caseSensitive As Boolean = False) As String
            If If(s, "").EndsWith(suffix, If(caseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)) Then Return s
            Return s & suffix
        End Function

        Public Function StrFormatCurrency(s As String) As String
            Dim d As Double = SwDouble.Parse(s, Double.NaN)
            If Double.IsNaN(d) Then Return s
            Return d.ToString("C2", CultureInfo.CurrentCulture)
        End Function

        Public Function StrInitCaps(s As String) As String
            If String.IsNullOrEmpty(s) Then Return ""
            Return CultureInfo.CurrentCulture.TextInfo.ToTitleCase(s.ToLower())
        End Function

        ''' <summary>"3 Files"; "1 File". With boolWordOnly the count is left out.</summary>
        Public Function StrPlural(word As String, count As Integer, suffix As String, Optional boolWordOnly As Boolean = False) As String
            Dim text As String = word & If(count = 1, "", suffix)
            Return If(boolWordOnly, text, count.ToString() & " " & text)
        End Function

        Public Function StrRepeat(s As String, n As Integer) As String
            Dim sb As New StringBuilder()
            For i As Integer = 1 To n
                sb.Append(s)
            Next
            Return sb.ToString()
        End Function

        Public Function StrWasWere(n As Integer) As String
            Return If(n = 1, "was", "were")
        End Function

        ''' <summary>True when dotted version b is higher than a, comparing each part as a number.</summary>
        Public Function StrVersionNumberBIsLaterThanA(a As String, b As String) As Boolean
            Dim pa() As String = If(a, "").Split("."c), pb() As String = If(b, "").Split("."c)
            For i As Integer = 0 To Math.Max(pa.Length, pb.Length) - 1
                Dim na As Integer = If(i < pa.Length, SwInteger.Parse(pa(i), 0), 0)
                Dim nb As Integer = If(i < pb.Length, SwInteger.Parse(pb(i), 0), 0)
                If nb <> na Then Return nb > na
            Next
            Return False
        End Function

        ''' <summary>A US zip (12345 or 12345-6789) or a Canadian postal code (A1A 1A1).</summary>
        Public Function ValidateZip(s As String) As Boolean
            Return Regex.IsMatch(If(s, "").Trim(), "^(\d{5}(-\d{4})?|[A-Za-z]\d[A-Za-z] ?\d[A-Za-z]\d)$")
        End Function

        ''' <summary>Replaces the character at pos with newText.</summary>
        <Extension>
        Public Function StrReplaceChar(s As String, pos As Integer, newText As String) As String
            If s Is Nothing OrElse pos < 0 OrElse pos >= s.Length Then Return s
            Return s.Substring(0, pos) & newText & s.Substring(pos + 1)
        End Function

    End Module

    Public Class SwDouble
        ''' <summary>Reads a number in the current culture, then in the invariant one; dflt when neither works.</summary>
        Public Shared Function Parse(s As Object, Optional dflt As Double = 0, Optional b As Boolean = False) As Double
            If s Is Nothing OrElse s Is DBNull.Value Then Return dflt
            If TypeOf s Is Double OrElse TypeOf s Is Integer OrElse TypeOf s Is Single OrElse TypeOf s Is Decimal OrElse TypeOf s Is Long Then Return Convert.ToDouble(s)
            Dim text As String = s.ToString().Trim()
            Dim d As Double
            If Double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return d
            If Double.TryParse(text, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, d) Then Return d
            If Double.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
            Return dflt
        End Function
    End Class

    Public Class SwInteger
        Public Shared Function Parse(s As Object, Optional dflt As Integer = 0, Optional x As String = "") As Integer
            If s Is Nothing OrElse s Is DBNull.Value Then Return dflt
            Dim n As Integer
            If Integer.TryParse(s.ToString().Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then Return n
            Dim d As Double = SwDouble.Parse(s, Double.NaN)
            If Double.IsNaN(d) OrElse d > Integer.MaxValue OrElse d < Integer.MinValue Then Return dflt
            Return CInt(Math.Truncate(d))
        End Function
    End Class

    Public Class SwBoolean
        ''' <summary>True for "True", "Yes", "Y", "On" and non-zero numbers.</summary>
        Public Shared Function Parse(s As Object) As Boolean
            If s Is Nothing OrElse s Is DBNull.Value Then Return False
            Dim text As String = s.ToString().Trim()
            Dim d As Double
            If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d <> 0
            Select Case text.ToLowerInvariant()
                Case "true", "yes", "y", "on" : Return True
            End Select
            Return False
        End Function
    End Class

    Public Class SwDate
        Public Shared ReadOnly EmptyDate As DateTime = DateTime.MinValue

        Public Shared Function IsEmptyDate(d As DateTime) As Boolean
            Return d = EmptyDate
        End Function

        Public Shared Function IsNotEmptyDate(d As DateTime) As Boolean
            Return d <> EmptyDate
        End Function

        Public Shared Function IsBefore(a As DateTime, b As DateTime) As Boolean
            Return a < b
        End Function

        ''' <summary>Reads a date in the invariant, then the current culture; EmptyDate when neither works.</summary>
        Public Shared Function Parse(s As String, Optional b As Boolean = False) As DateTime
            Dim d As DateTime
            If DateTime.TryParse(If(s, "").Trim(), CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            If DateTime.TryParse(If(s, "").Trim(), CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            Return EmptyDate
        End Function
    End Class

    Public Class SwEnum
        ''' <summary>The enum value named (case-insensitively) or numbered by s; dflt when there is none.</summary>
        Public Shared Function Parse(Of T)(s As String, dflt As T, Optional b As Boolean = False) As T
            Dim text As String = If(s, "").Trim()
            If text = "" OrElse Not GetType(T).IsEnum Then Return dflt
            Try
                Dim value As Object = [Enum].Parse(GetType(T), text, True)
                If [Enum].IsDefined(GetType(T), value) OrElse Not Char.IsDigit(text(0)) AndAlso text(0) <> "-"c Then Return CType(value, T)
            Catch ex As ArgumentException
            Catch ex As OverflowException
            End Try
            Return dflt
        End Function
    End Class

    Public Class SwEnum(Of T)
        Public Shared Function Parse(s As String, dflt As T) As T
            Return SwEnum.Parse(Of T)(s, dflt)
        End Function
    End Class

    Public Class SwList
        Public Shared Function Repeat(Of T)(value As T, count As Integer) As List(Of T)
            Return Enumerable.Repeat(value, Math.Max(0, count)).ToList()
        End Function
    End Class

    Public Enum SwMessageType
        eMessage
        eWarning
        eError
        Warning
    End Enum

End Namespace
