''' <summary>
''' Converts area values between a chosen internal unit and display unit, and formats the display
''' unit's name for the screen. Both conversion methods multiply by a factor from
''' GetConversionFactor, which stores only the ft² to m² factor and gets the reverse by taking its
''' reciprocal.
''' </summary>
Public Class AreaUnits
    Public Enum Units
        Unknown
        ft2
        m2
    End Enum

    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Function GetDisplayUnits() As String
        ' Chr(178) is the superscript two, so "m2" is shown as "m²".
        Return DisplayUnit.ToString().Replace("2", Chr(178))
    End Function

    Public Function ConvertDisplayToInternal(dblVal As Double) As Double
        Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(dblVal As Double) As Double
        Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
    End Function

    Public Function GetConversionFactor(intFromUnit As Units, intToUnit As Units) As Double
        If intFromUnit = intToUnit Then Return 1
        ' A conversion involving Unknown yields 0, so converted values become 0 instead of raising
        ' an error.
        If intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then Return 0

        Select Case intFromUnit
            Case Units.ft2
                Select Case intToUnit
                    Case Units.m2
                        Return 0.09290304
                End Select
        End Select

        ' For m2 to ft2, this recurses to the stored pair: 1 / 0.09290304 ≈ 10.7639. A pair with
        ' no entry in either direction would recurse without end.
        Return 1 / GetConversionFactor(intToUnit, intFromUnit)
    End Function
End Class
