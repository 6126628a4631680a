''' <summary>
''' Specify units for heater coil width or height
''' </summary>
''' <remarks>
''' Size values will be stored internally in the units defined in InternalUnit.
''' </remarks>
Public Class SizeUnits
    Public Enum Units
        Unknown
        [in]
        mm
    End Enum

    ''' <summary>
    ''' Both units must be known. An Unknown unit makes every conversion return 0.
    ''' </summary>
    Public InternalUnit As SizeUnits.Units
    Public DisplayUnit As SizeUnits.Units

    ''' <summary>
    ''' Convert size from the display unit to the internal unit.
    ''' </summary>
    ''' <param name="dblVal">size value in the display unit.</param>
    ''' <returns>size value in the internal unit.</returns>
    ''' <remarks>It is assumed that both the DisplayUnit and InternalUnit are set to a non-Unknown value, otherwise return 0.</remarks>
    Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
        ' Example: with inches displayed and mm internal, 12 in gives 12 * 25.4 = 304.8 mm.
        Return dblVal * GetConversionFactor(Me.DisplayUnit, Me.InternalUnit)
    End Function

    ''' <summary>
    ''' Convert size from the internal unit to the display unit.
    ''' </summary>
    ''' <param name="dblVal">size value in the internal unit.</param>
    ''' <returns>size value in the display unit.</returns>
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

        ' Only inches to millimetres is listed. Millimetres to inches comes from the
        ' inversion, 1 / 25.4, so 300 mm gives about 11.81 in. A new unit needs a direct entry
        ' with each other unit, in one direction, or the inversion never ends.
        Select Case intFromUnit
            Case Units.in
                Select Case intToUnit
                    Case Units.mm
                        Return 25.4
                End Select
        End Select

        ' otherwise, get conversion factor by inversing the factor
        Return 1 / GetConversionFactor(intToUnit, intFromUnit)
    End Function

    ''' <summary>
    ''' Obtains the property name to be used for the size.
    ''' </summary>
    ''' <returns>"ValveBodySize".</returns>
    Public Function GetSizePropertyName() As String
        ' The name is fixed and does not depend on either unit setting.
        Return "ValveBodySize"
    End Function

End Class
