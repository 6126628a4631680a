''' <summary>
''' Combines the inputs with both step results: Kv uses the inlet density Rho1, while MinDN uses the
''' outlet density Rho2.
''' </summary>
Public Class SteamCalcOutputs

    Public Property Kv() As Double
    Public Property MinDN() As Double


    Public Shared Function CalcOutputs(ByVal inputs As SteamCalcInputs, ByVal step1 As SteamCalcStep1, ByVal step2 As SteamCalcStep2) As SteamCalcOutputs

        Dim outputs As New SteamCalcOutputs
        outputs.Kv = step2.Qv * step2.Rho1 / (31.6 * step1.Y * Math.Pow(step1.X * inputs.P1 * step2.Rho1, 0.5))
        outputs.MinDN = Math.Pow(3.54 * inputs.Qm / step2.Rho2, 0.5)

        Return outputs
    End Function
End Class
