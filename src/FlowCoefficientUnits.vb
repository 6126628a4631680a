Public Class FlowCoefficientUnits
    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        Unknown = 0
        Cv = 1
        Kvs = 2
    End Enum

    ''' <summary>
    ''' Display is multiplied by the display-to-internal factor. For example, 10 Cv shown with Kvs
    ''' internal gives 8.620689.
    ''' </summary>
    Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
        Dim dblConv As Double = GetConversionFactor(DisplayUnit, InternalUnit)
        Return dblVal * dblConv
    End Function

    Public Function ConvertInternalToDisplay(ByVal dblVal As Double) As Double
        Dim dblConv As Double = GetConversionFactor(InternalUnit, DisplayUnit)
        Return dblVal * dblConv
    End Function

    ''' <summary>
    ''' Only Cv to Kvs is in the table. Kvs to Cv falls to the reciprocal, about 1 / 0.8620689 ≈
    ''' 1.16. A pair with neither direction listed, such as one with Unknown, gives 0.
    ''' </summary>
    Public Function GetConversionFactor(ByVal intFromUnit As Units, ByVal intToUnit As Units) As Double
        If intFromUnit = intToUnit Then
            Return 1

        Else
            If intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then Return 0
            Select Case intFromUnit
                Case Units.Cv
                    Select Case intToUnit
                        Case Units.Kvs
                            Return 0.8620689
                    End Select

                Case Else
            End Select

            Return 1 / GetConversionFactor(intToUnit, intFromUnit)

        End If
    End Function
End Class
