''' <summary>
''' Converts steam flow values between lbs/hr and Kg/hr, with one unit for stored values and one for
''' what is shown. The two convert methods differ only in the argument order they pass to
''' GetConversionFactor, and GetDisplayUnits gives the label for DisplayUnit.
''' </summary>
Public Class FlowSteamUnits
    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        Unknown = 0
        lbshr = 1
        Kghr = 2
    End Enum

    Public Function GetDisplayUnits() As String
        If DisplayUnit = Units.Kghr Then Return "Kg/hr"
        ' Any unit other than Kghr, Unknown included, is labelled lbs/hr.
        Return "lbs/hr"
    End Function

    Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
        ' Example: display Kghr, internal lbshr, input 10 gives factor 2.2046 and returns 22.046.
        Dim dblConv As Double = GetConversionFactor(DisplayUnit, InternalUnit)
        Return dblVal * dblConv
    End Function

    Public Function ConvertInternalToDisplay(ByVal dblVal As Double) As Double
        Dim dblConv As Double = GetConversionFactor(InternalUnit, DisplayUnit)
        Return dblVal * dblConv
    End Function

    ''' <summary>
    ''' Only the lbshr to Kghr direction is listed. Kghr to lbshr returns 1 / 2.2046. Equal units
    ''' return 1 before any lookup. A pair with Unknown gives 0.
    ''' </summary>
    Public Function GetConversionFactor(ByVal intFromUnit As Units, ByVal intToUnit As Units) As Double
        If intFromUnit = intToUnit Then
            Return 1

        Else
            If intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then Return 0
            Select Case intFromUnit
                Case Units.lbshr
                    Select Case intToUnit
                        Case Units.Kghr
                            Return 1 / 2.2046
                    End Select

                Case Else
            End Select

            Return 1 / GetConversionFactor(intToUnit, intFromUnit)

        End If
    End Function
End Class
