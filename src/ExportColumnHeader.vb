' Models one exportable column: its original DisplayText, an optional CustomName, and the Checked
' and Hidden flags. GetHeaderText uses CustomName only when UseCustomName is set and the name is
' non-empty, and otherwise falls back to DisplayText. ToString shows both names for list display,
' and the list type adds lookup by display text.
Imports System.Collections.Generic

Public Class ExportColumnHeader
    Public Sub New()
        Me.DisplayText = String.Empty
        Me.CustomName = String.Empty
    End Sub
    Public Property DisplayText As String
    Public Property UseCustomName As Boolean
    Public Property CustomName As String
    Public Property Checked As Boolean
    Public Property Hidden As Boolean

    Public Overrides Function ToString() As String
        If UseCustomName AndAlso Me.CustomName <> String.Empty Then
            ' For example, CustomName "Qty" with DisplayText "Quantity" gives "Qty (Quantity)".
            Return CustomName & " (" & DisplayText & ")"
        Else
            Return DisplayText
        End If
    End Function
    Public Function GetHeaderText() As String
        If UseCustomName AndAlso Me.CustomName <> String.Empty Then
            Return CustomName
        Else
            Return DisplayText
        End If
    End Function
End Class

Public Class ExportColumnHeaderList
    Inherits List(Of ExportColumnHeader)

    Public Function Find(ColumnHeaderDisplayText As String) As ExportColumnHeader
        ' Returns the first header whose DisplayText matches, or Nothing when none does.
        For Each ech As ExportColumnHeader In Me
            If ech.DisplayText = ColumnHeaderDisplayText Then
                Return ech
            End If
        Next

        Return Nothing
    End Function
End Class
