''' <summary>
''' Converts water flow values among GPM, m3/h, l/s, l/h and l/min. InternalUnit and DisplayUnit set
''' the direction for the two convert methods, while ConvertBetweenUnits takes both units as
''' integers. All three multiply by a factor from GetConversionFactor, which looks the pair up in a
''' table and falls back to the reciprocal of the reverse pair.
''' </summary>
Public Class FlowWaterUnits
    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        Unknown = 0
        GPM = 1     ' Gallons/minute
        m3h = 2     ' cubic Meters/hour
        ls = 3      ' litres/second
        lh = 4      ' litres/hour
        lm = 5      ' litres/minute
    End Enum

    Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
        Dim dblConv As Double = GetConversionFactor(DisplayUnit, InternalUnit)
        ' Example: display GPM, internal m3h, input 100 gives 100 × 0.22712472 = 22.712472.
        Return dblVal * dblConv
    End Function

    Public Function ConvertInternalToDisplay(ByVal dblVal As Double) As Double
        Dim dblConv As Double = GetConversionFactor(InternalUnit, DisplayUnit)
        Return dblVal * dblConv
    End Function

    Public Function ConvertBetweenUnits(ByVal dblVal As Double, ByVal intCurrentUnit As Int32, ByVal intNewUnit As Int32) As Double
        Dim intCurrentFlowUnit As Units
        Dim intNewFlowUnit As Units

        ' The integers map to Units by value, so 1 is GPM and 2 is m3h.
        intCurrentFlowUnit = CType(intCurrentUnit, FlowWaterUnits.Units)
        intNewFlowUnit = CType(intNewUnit, FlowWaterUnits.Units)

        Dim dblConv As Double = GetConversionFactor(intCurrentFlowUnit, intNewFlowUnit)
        Return dblVal * dblConv
    End Function

    Public Function GetConversionFactor(ByVal intFromUnit As Units, ByVal intToUnit As Units) As Double
        ' Equal units return 1 before any lookup, Unknown paired with itself included.
        If intFromUnit = intToUnit Then
            Return 1

        Else
            ' Each pair of distinct known units appears in at least one direction, so the
            ' reciprocal step below resolves in one recursive call.
            Select Case intFromUnit
                Case Units.GPM
                    Select Case intToUnit
                        Case Units.ls
                            Return 0.0630902
                        Case Units.lm
                            Return 3.7833333
                        Case Units.lh
                            Return 227
                        Case Units.m3h
                            Return 0.22712472
                    End Select

                Case Units.ls
                    Select Case intToUnit
                        Case Units.lm
                            Return 60
                        Case Units.lh
                            Return 3600
                        Case Units.m3h
                            Return 3.6
                    End Select

                Case Units.lm
                    Select Case intToUnit
                        Case Units.lh
                            Return 60
                        Case Units.ls
                            Return 0.016666666666
                        Case Units.m3h
                            Return 0.06
                    End Select

                Case Units.lh
                    Select Case intToUnit
                        Case Units.lm
                            Return 0.016666666666
                        Case Units.ls
                            Return 0.000277777777
                        Case Units.m3h
                            Return 0.001
                    End Select

                Case Units.m3h
                    Select Case intToUnit
                        Case Units.lh
                            Return 1000
                        Case Units.lm
                            Return 16.66666666666
                        Case Units.ls
                            Return 0.277777777777
                    End Select
            End Select

            ' A pair with Unknown matches no table row and returns 0 here instead of recursing.
            If intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then Return 0
            ' Example: ls to GPM is not listed, so it returns 1 / 0.0630902 ≈ 15.85.
            Return 1 / GetConversionFactor(intToUnit, intFromUnit)

        End If
    End Function
End Class
