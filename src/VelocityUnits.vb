''' <summary>
''' Specify units for velocity.
''' </summary>
''' <remarks>
''' Velocity values will be stored internally in the units defined in InternalUnit.
''' </remarks>
Public Class VelocityUnits
    Public Enum Units
        Unknown
        fps
        ms
    End Enum

    ''' <summary>
    ''' Both units must be known. An Unknown unit makes conversions return 0.
    ''' </summary>
    Public InternalUnit As VelocityUnits.Units
    Public DisplayUnit As VelocityUnits.Units

    ''' <summary>
    ''' Convert velocity from the display unit to the internal unit.
    ''' </summary>
    ''' <param name="dblVal">velocity value in the display unit.</param>
    ''' <returns>velocity value in the internal unit.</returns>
    ''' <remarks>It is assumed that both the DisplayUnit and InternalUnit are set to a non-Unknown value, otherwise return 0.</remarks>
    Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
        ' Example: with fps displayed and ms internal, 5 fps gives 5 * 0.3048 = 1.524.
        Return dblVal * GetConversionFactor(Me.DisplayUnit, Me.InternalUnit)
    End Function

    ''' <summary>
    ''' Convert velocity from the internal unit to the display unit.
    ''' </summary>
    ''' <param name="dblVal">velocity value in the internal unit.</param>
    ''' <returns>velocity value in the display unit.</returns>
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

        ' Only fps to ms is listed. ms to fps is 1 / 0.3048, about 3.281, so 2 ms becomes
        ' about 6.56 fps. Any added unit needs a direct entry with each other unit, or the
        ' inversion recurses forever.
        Select Case intFromUnit
            Case Units.fps          ' default internal unit
                Select Case intToUnit
                    Case Units.ms : Return 0.3048
                End Select
        End Select

        ' otherwise, get conversion factor by inversing the factor
        Return 1 / GetConversionFactor(intToUnit, intFromUnit)
    End Function
End Class
