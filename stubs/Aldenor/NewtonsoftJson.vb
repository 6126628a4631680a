' Stand-in for the old Json.NET 1.x API (JavaScriptConvert, JavaScriptArray, JavaScriptObject), which no
' served Newtonsoft.Json version holds. Parsing is handed on to the BCL's JavaScriptSerializer.
Imports System.Web.Script.Serialization

Namespace Newtonsoft.Json

    Public Class JavaScriptObject
        Inherits Dictionary(Of String, Object)
    End Class

    Public Class JavaScriptArray
        Inherits List(Of Object)
    End Class

    Public NotInheritable Class JavaScriptConvert

        Public Shared Function DeserializeObject(value As String) As Object
            ' Input longer than JavaScriptSerializer's MaxJsonLength (2,097,152 characters by
            ' default) throws in this stub, unlike Json.NET, which sets no such limit.
            Return Convert(New JavaScriptSerializer().DeserializeObject(value))
        End Function

        Private Shared Function Convert(value As Object) As Object
            Dim dict = TryCast(value, IDictionary(Of String, Object))
            If dict IsNot Nothing Then
                Dim obj As New JavaScriptObject
                For Each pair In dict
                    obj.Add(pair.Key, Convert(pair.Value))
                Next
                Return obj
            End If
            If TypeOf value Is Object() Then
                Dim arr As New JavaScriptArray
                arr.AddRange(CType(value, Object()).Select(Function(item) Convert(item)))
                Return arr
            End If
            Return value
        End Function

    End Class

End Namespace
