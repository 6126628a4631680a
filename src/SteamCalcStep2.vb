''' <summary>
''' Computes specific volumes at the inlet and outlet pressures from step 1's fixed Temp1 (423.15 by
''' default), inverts them to densities, and turns mass flow into volumetric flow through the inlet
''' density.
''' </summary>
Public Class SteamCalcStep2
    Public Property V1() As Double
    Public Property Rho1() As Double
    Public Property V2() As Double
    Public Property Rho2() As Double
    Public Property Qv() As Double

    Public Shared Function CalcStep2(ByVal inputs As SteamCalcInputs, ByVal step1 As SteamCalcStep1) As SteamCalcStep2
        Dim step2 As New SteamCalcStep2

        step2.V1 = CalcSpecificVolumn(inputs.P1, step1)
        ' Rho is 1 / V, so a zero specific volume gives infinity rather than an error.
        step2.Rho1 = Math.Pow(step2.V1, -1)

        step2.V2 = CalcSpecificVolumn(inputs.P2, step1)
        step2.Rho2 = Math.Pow(step2.V2, -1)

        step2.Qv = inputs.Qm / step2.Rho1
        Return step2
    End Function

    Public Shared Function CalcSpecificVolumn(ByVal p As Double, ByVal step1 As SteamCalcStep1) As Double
        'p - steam pressure in Bar
        Dim firstTerm As Double = step1.R * step1.Temp1 / (p * 10193.67991845056)
        Dim secondTerm As Double = 0.9172 / Math.Pow(step1.Temp1 / 100, 2.82)
        Dim thirdTerm As Double = Math.Pow(p * 100000 / 9.81, 2)
        Dim fourthPart_1 As Double = 1.3088 * Math.Pow(10, -4) / Math.Pow(step1.Temp1 / 100, 14)
        Dim fourthPart_2 As Double = 4.379 * Math.Pow(10, 7) / Math.Pow(step1.Temp1 / 100, 31.6)

        ' p must be in bar and non-zero, because p = 0 makes firstTerm infinite.
        Return firstTerm - secondTerm - thirdTerm * (fourthPart_1 + fourthPart_2)
    End Function
End Class
