' Holds a named list of integer-coded lookup values and answers lookups both ways: from text to
' value, and from value to short text or entry. Every search is a linear scan that returns the
' first match, so duplicate values or texts resolve to the earliest entry. The filter methods
' build and return new tables rather than changing this one.
Namespace Data
Public Class LookUpTable
    Inherits System.Collections.Generic.List(Of LookUpValue)

    Public Property TableName As String

    ''' <summary>
    ''' Returns -1 when no entry matches the text in the given region, so callers must treat -1 as
    ''' not found.
    ''' </summary>
    Public Function GetValue(ByVal strText As String, ByVal region As DalvirixRegion) As Integer
        For Each lv As LookUpValue In Me
            If lv.HasText(strText, region) Then
                Return lv.Value
            End If
        Next

        Return -1
    End Function


    Public Function GetShortDescription(ByVal intValue As Integer) As String
        For Each lv As LookUpValue In Me
            If lv.Value = intValue Then Return lv.ShortText
        Next

        Return String.Empty
    End Function

    Public Function FindByValue(ByVal intValue As Integer) As LookUpValue
        For Each lv As LookUpValue In Me
            If lv.Value = intValue Then Return lv
        Next

        Return Nothing
    End Function

    Public Function FilterByRegion(ByVal intRegion As DalvirixRegion) As LookUpTable
        Dim lt As New LookUpTable

        For Each lv As LookUpValue In Me
            If Not lv.ExistsInRegion(intRegion) Then Continue For
            ' Skips a zero-valued entry that has no default display text, but keeps zero entries
            ' that do have text.
            If lv.Value = 0 AndAlso lv.DefaultDisplayText = String.Empty Then Continue For

            lt.Add(lv)
        Next

        Return lt
    End Function

    Public Function FilterByValues(ByVal intValues As List(Of Integer)) As LookUpTable
        Dim lt As New LookUpTable

        For Each lv As LookUpValue In Me
            ' The region comes from the current global setting rather than from a parameter.
            If Not intValues.Contains(lv.Value) OrElse Not lv.ExistsInRegion(DalvirixGlobals.Current.Region) Then Continue For
            If lv.Value = 0 AndAlso lv.DefaultDisplayText = String.Empty Then Continue For

            lt.Add(lv)
        Next

        Return lt
    End Function

    ''' <summary>
    ''' Compares only the count and the presence of each value, never texts, so this table holding
    ''' {1,1} matches another holding {1,2}.
    ''' </summary>
    Public Function IsSameAs(ByVal lt As LookUpTable) As Boolean
        If lt Is Nothing Then Return False
        If Me.Count <> lt.Count Then Return False

        For Each lv As LookUpValue In Me
            If lt.FindByValue(lv.Value) Is Nothing Then Return False
        Next

        Return True
    End Function
End Class
End Namespace
