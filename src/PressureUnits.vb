''' <summary>
''' Specify units for pressure or pressure drop.
''' </summary>
''' <remarks>
''' Pressure values will be stored internally in the units defined in InternalUnits.
''' </remarks>
Public Class PressureUnits
    Public Enum Units
        Unknown
        psi
        kPa
        bar
        Pa
    End Enum

    ''' <summary>
    ''' Both units must be set to a known value before converting. An Unknown unit gives a
    ''' factor of 0, so every converted value becomes 0.
    ''' </summary>
    Public InternalUnit As PressureUnits.Units
    Public DisplayUnit As PressureUnits.Units

    ''' <summary>
    ''' Convert pressure from the display unit to the internal unit.
    ''' </summary>
    ''' <param name="dblVal">pressure value in the display unit.</param>
    ''' <returns>pressure value in the internal unit.</returns>
    ''' <remarks>It is assumed that both the DisplayUnit and InternalUnit are set to a non-Unknown value, otherwise return 0.</remarks>
    Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
        ' Example: with kPa displayed and psi internal, 10 kPa gives 10 * (1 / 6.894757),
        ' about 1.450 psi.
        Return dblVal * GetConversionFactor(Me.DisplayUnit, Me.InternalUnit)
    End Function

    ''' <summary>
    ''' Convert pressure from the internal unit to the display unit.
    ''' </summary>
    ''' <param name="dblVal">pressure value in the internal unit.</param>
    ''' <returns>pressure value in the display unit.</returns>
    ''' <remarks>It is assumed that both the DisplayUnit and InternalUnit are set to a non-Unknown value, otherwise return 0.</remarks>
    Public Function ConvertInternalToDisplay(ByVal dblVal As Double) As Double
        Return dblVal * GetConversionFactor(Me.InternalUnit, Me.DisplayUnit)
    End Function

    ''' <summary>
    ''' Provides the conversion factor between any 2 units.
    ''' </summary>
    ''' <param name="intFromUnit">conversion from unit.</param>
    ''' <param name="intToUnit">conversion to unit.</param>
    ''' <returns>Multiply value by the specified conversion factor to convert it to the new unit.</returns>
    ''' <remarks>If either is unknown, return 0.</remarks>
    Public Function GetConversionFactor(ByVal intFromUnit As Units, ByVal intToUnit As Units) As Double
        ' This check comes first, so Unknown to Unknown returns 1, not 0.
        If intFromUnit = intToUnit Then
            Return 1
        End If

        If intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 0
        End If

        ' Only one direction of each pair is listed. The reverse is 1 divided by it, so bar to
        ' psi is 1 / 0.06894757, about 14.504. Every pair of known units must appear here in
        ' one direction. A pair missing both ways makes the two calls invert each other
        ' forever.
        Select Case intFromUnit
            Case Units.psi          ' default internal unit
                Select Case intToUnit
                    Case Units.Pa : Return 6894.757
                    Case Units.kPa : Return 6.894757
                    Case Units.bar : Return 0.06894757
                End Select

            Case Units.kPa       ' default display unit
                Select Case intToUnit
                    Case Units.Pa : Return 1000
                    Case Units.bar : Return 0.01
                End Select

            Case Units.Pa        ' not used
                Select intToUnit
                    Case Units.bar : Return 0.00001
                End Select
        End Select

        ' otherwise, get conversion factor by inversing the factor
        Return 1 / GetConversionFactor(intToUnit, intFromUnit)
    End Function

End Class
