''' <summary>
''' Holds one steam sizing case, and CalcOutputs chains step 1, then step 2, then the final Kv and
''' minimum DN, each stage reading the earlier results.
''' </summary>
Public Class SteamCalcInputs

    Public Property Qm() As Double
    Public Property P1() As Double
    Public Property P2() As Double

    Public Sub New()

    End Sub

    Public Sub New(ByVal dblFlow As Double, ByVal dblInletPressure As Double, ByVal dblOutletPressure As Double)
        Qm = dblFlow
        ' Both pressures are converted from the internal unit to bar, which CalcSpecificVolumn
        ' expects; the flow is stored without conversion.
        Dim fct As Double = DalvirixGlobals.Current.Units.Pressure.GetConversionFactor(DalvirixGlobals.Current.Units.Pressure.InternalUnit, PressureUnits.Units.bar)
        P1 = dblInletPressure * fct
        P2 = dblOutletPressure * fct
    End Sub

    Public Function CalcOutputs() As SteamCalcOutputs
        Dim step1 As SteamCalcStep1 = SteamCalcStep1.CalcStep1(Me)
        Dim step2 As SteamCalcStep2 = SteamCalcStep2.CalcStep2(Me, step1)
        Return SteamCalcOutputs.CalcOutputs(Me, step1, step2)
    End Function

End Class
