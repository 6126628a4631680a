''' <summary>
''' Holds fixed steam constants, including a temperature of 150 degrees, and derives the pressure
''' drop, the drop ratio X and the factor Y from pressures in bar.
''' </summary>
Public Class SteamCalcStep1

    Public Property DeltaP() As Double
    Public Property X() As Double
    Public Property gamma() As Double = 1.13
    Public Property FGamma() As Double = 0.81
    Public Property Y() As Double
    Public Property Xt() As Double = 0.72
    Public Property t1() As Double = 150
    Public Property Temp1() As Double = 273.15 + t1
    Public Property R() As Double = 47.06

    Public Shared Function CalcStep1(ByVal inputs As SteamCalcInputs) As SteamCalcStep1

        Dim step1 As New SteamCalcStep1

        step1.DeltaP = inputs.P1 - inputs.P2
        step1.X = step1.DeltaP / inputs.P1
        ' For X = 0.5, Y = 1 - 0.5 / (3 * 0.81 * 0.72) = 1 - 0.5 / 1.7496 ≈ 0.714.
        step1.Y = 1 - step1.X / (3 * step1.FGamma * step1.Xt)

        Return step1
    End Function
End Class
