''' <summary>
''' Holds one entry for the piping selection combo boxes: size and length codes with their display
''' strings, a fitting type, and the combo and component types. SetDisplayText builds DisplayText
''' from these fields. When SizeInt is positive, the combo item type picks the format. Body and tail
''' items give size and fitting joined by a space, so "A" and "B" give "A B". Hose items give "A x"
''' plus the length string. ComponentName items give the component type name, and the remaining
''' listed types give the size string alone. When SizeInt is zero or less, four component types get
''' fixed labels and any other type shows its enum name.
''' </summary>
Public Class PipingComboItem

    Private mvarPartType As String

    Public Property ComboItemType As ComboListType
    Public Property ComponentType As PipingComponentTypes = PipingComponentTypes.Unknown

    Public Property DisplayText As String
    Public Property FittingType As String
    Public Property LengthInt As Integer
    Public Property LengthString As String
    Public Property SizeInt As Integer
    Public Property SizeStr As String
    Public Property VenturiNumber As Single


    Public Sub SetDisplayText()
        Dim strDisplay As String = ""
        If Me.SizeInt > 0 Then
            Select Case Me.ComboItemType
                Case ComboListType.ComponentBody
                    strDisplay = Me.SizeStr & " " & Me.FittingType
                Case ComboListType.ComponentTail
                    strDisplay = Me.SizeStr & " " & Me.FittingType
                Case ComboListType.Hose
                    strDisplay = Me.SizeStr & " x " & Me.LengthString
                Case ComboListType.HoseComponentOnly
                    strDisplay = Me.SizeStr
                Case ComboListType.ComponentName
                    strDisplay = Me.ComponentType.ToString
                Case ComboListType.Unknown
                    strDisplay = Me.SizeStr
                Case ComboListType.Valve
                    strDisplay = Me.SizeStr
            End Select
        Else
            Select Case Me.ComponentType
                Case PipingComponentTypes.Iso_Valve : strDisplay = "Isolation Valve"
                Case PipingComponentTypes.MBV : strDisplay = "Manual Balance Valve"
                Case PipingComponentTypes.No_Hose : strDisplay = "No Hoses"
                Case PipingComponentTypes.Hose : strDisplay = "Hoses"
                Case Else
                    strDisplay = Me.ComponentType.ToString
            End Select
        End If

        Me.DisplayText = strDisplay
    End Sub

End Class
