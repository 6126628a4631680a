' Stands in for the Aldenor framework (Aldenor.Xml): XML document helpers.
Imports System.Globalization
Imports System.Xml

Namespace Aldenor.Xml

    Public Class SwXml

        ''' <summary>The document, or Nothing with strError set.</summary>
        Public Shared Function Load(path As String, ByRef strError As String) As XmlDocument
            strError = ""
            Try
                Dim doc As New XmlDocument()
                doc.Load(IO.SwFile.LocalPath(path))
                Return doc
            Catch ex As Exception
                strError = ex.Message
                Return Nothing
            End Try
        End Function

        Public Shared Function Save(doc As XmlDocument, path As String) As String
            Try
                doc.Save(IO.SwFile.LocalPath(path))
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Public Shared Function CreateChildElementNode(parent As XmlElement, name As String) As XmlElement
            Return DirectCast(parent.AppendChild(parent.OwnerDocument.CreateElement(name)), XmlElement)
        End Function

        ''' <summary>The first child element with that name (with boolDeep any descendant), or Nothing.</summary>
        Public Shared Function FindChildElementByName(parent As XmlElement, name As String, Optional boolDeep As Boolean = False) As XmlElement
            If parent Is Nothing Then Return Nothing
            If boolDeep Then Return TryCast(parent.GetElementsByTagName(name).Item(0), XmlElement)
            Return parent.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(e) e.Name = name)
        End Function

        Public Shared Function GetAttributeString(el As XmlElement, name As String, dflt As String) As String
            If el Is Nothing OrElse Not el.HasAttribute(name) Then Return dflt
            Return el.GetAttribute(name)
        End Function

        Public Shared Sub SetAttributeValue(el As XmlElement, name As String, value As String, Optional b As Boolean = True)
            el.SetAttribute(name, value)
        End Sub

        Public Shared Function GetChildNodeText(el As XmlElement, name As String, dflt As String) As String
            Dim child As XmlElement = FindChildElementByName(el, name)
            Return If(child Is Nothing, dflt, child.InnerText)
        End Function

        Public Shared Function GetChildNodeTextAsDouble(el As XmlElement, name As String, dflt As Double, Optional b As Boolean = False) As Double
            Dim text As String = GetChildNodeText(el, name, "").Trim()
            Dim d As Double
            If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
            Return Types.SwDouble.Parse(text, dflt)
        End Function

        Public Shared Function GetChildNodeTextAsInteger(el As XmlElement, name As String, dflt As Integer, Optional b As Boolean = False) As Integer
            Return Types.SwInteger.Parse(GetChildNodeText(el, name, "").Trim(), dflt)
        End Function

        ''' <summary>Writes each non-null column of the row as a child element holding the value (invariant culture).</summary>
        Public Shared Sub SaveDataRowToXml(el As XmlElement, row As DataRow)
            For Each col As DataColumn In row.Table.Columns
                Dim value As Object = row(col)
                ' Object columns hold references (rows, controls), which have no text form.
                If value Is DBNull.Value OrElse col.DataType Is GetType(Object) Then Continue For
                Dim text As String
                If TypeOf value Is DateTime Then
                    text = CDate(value).ToString("o", CultureInfo.InvariantCulture)
                Else
                    text = Convert.ToString(value, CultureInfo.InvariantCulture)
                End If
                CreateChildElementNode(el, XmlConvert.EncodeLocalName(col.ColumnName)).InnerText = text
            Next
        End Sub

        ''' <summary>Reads child elements back into the row's columns of the same names, converted to each column's type.</summary>
        Public Shared Sub LoadDataRowFromXml(el As XmlElement, row As DataRow)
            For Each child As XmlElement In el.ChildNodes.OfType(Of XmlElement)()
                Dim col As DataColumn = row.Table.Columns(XmlConvert.DecodeName(child.Name))
                If col Is Nothing OrElse col.ReadOnly Then Continue For
                Dim text As String = child.InnerText
                Try
                    If col.DataType Is GetType(String) Then
                        row(col) = text
                    ElseIf col.DataType Is GetType(Guid) Then
                        row(col) = New Guid(text)
                    ElseIf col.DataType Is GetType(Boolean) Then
                        row(col) = Types.SwBoolean.Parse(text)
                    ElseIf col.DataType Is GetType(DateTime) Then
                        row(col) = DateTime.Parse(text, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
                    ElseIf col.DataType.IsEnum Then
                        row(col) = [Enum].Parse(col.DataType, text, True)
                    Else
                        row(col) = Convert.ChangeType(text, col.DataType, CultureInfo.InvariantCulture)
                    End If
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is ArgumentException
                    ' A value that does not fit the column leaves the column's default.
                End Try
            Next
        End Sub

    End Class

End Namespace
