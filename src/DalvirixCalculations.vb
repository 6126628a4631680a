' Sizes control valves and their piping: it computes flow coefficients (Kv for water and steam, Cv
' for water and steam), piping correction factors, plausibility checks on pressures, and valve
' body sizes read from the "ValveBodySize" lookup table. The EU steam path runs through three
' chained classes. SteamCalcInputs converts pressures to bar, SteamCalcStep1 derives the pressure
' ratio and expansion factor, SteamCalcStep2 derives inlet and outlet densities, and
' SteamCalcOutputs combines them into Kv and a minimum nominal diameter. Size texts such as 1-1/2"
' or 25mm are turned into inches by ParseSize before any comparison.
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Types

Public Class DalvirixCalculations

    Private mvarValveSizerForm As frmValveSizer

    ''' <summary>
    ''' Piping geometry factor Fp (ISA-75.01) of a valve between a reducer and an increaser, sizes in
    ''' inches: 1 when the pipe is not larger than the valve.
    ''' </summary>
    Public Shared Function SteamPipingCorrectionFactor(dblCvKvs As Double, dblPipeSize As Double, dblValveSize As Double) As Double
        ' No correction is applied for a pipe no larger than the valve, or for a zero or negative
        ' valve size (which also keeps the later division safe).
        If dblPipeSize <= dblValveSize OrElse dblValveSize <= 0 Then Return 1
        ' Worked example: pipe 4, valve 2 and Cv 40 give a ratio of 0.5, so the sum is 1.5·(0.75)²
        ' = 0.84375. Then 40/4² = 10, and 1 + 0.84375/890·100 ≈ 1.0948, so Fp ≈ 1/1.0463 ≈ 0.956.
        Dim dblSumK As Double = 1.5 * (1 - (dblValveSize / dblPipeSize) ^ 2) ^ 2
        Return 1 / Math.Sqrt(1 + dblSumK / 890 * (dblCvKvs / dblValveSize ^ 2) ^ 2)
    End Function

    Public Shared Function CheckPressurePlausibility(dblInletPressure As Double, dblOutletPressure As Double) As Boolean
        ' An outlet of 0 is accepted as "not entered". Otherwise the inlet must exceed the outlet
        ' and stay below 500.
        Return (dblOutletPressure = 0 OrElse (dblInletPressure > dblOutletPressure AndAlso dblInletPressure < 500))
    End Function

    Public Shared Function CheckEuCriticalPressureRatio(dblInletPressure As Double, dblOutletPressure As Double) As Boolean
        If dblInletPressure = 0 OrElse dblOutletPressure = 0 Then Return True
        ' The relative drop must not exceed 0.4. Inlet 10 with outlet 7 gives 0.3 (true); inlet 10
        ' with outlet 5 gives 0.5 (false).
        Return (dblInletPressure - dblOutletPressure) / dblInletPressure <= 0.4
    End Function

    Public Shared Function CalculateKvCv(intApplicationMode As ValveApplicationMode, dblFlow As Double, dblDifferentialPressure As Double, dblOutletPressure As Double, intSelectedControl As ActuatorControl) As Double
        ' Stays 0 for any application mode other than Water or Steam.
        Dim result As Double
        If intApplicationMode = ValveApplicationMode.Water Then
            result = CalculateEuWaterKvs(dblFlow, dblDifferentialPressure)
        ElseIf intApplicationMode = ValveApplicationMode.Steam Then
            result = CalculateEuSteamKv(dblFlow, dblDifferentialPressure, dblOutletPressure)
        End If
        Return result
    End Function

    Private Shared Function CalculateAmWaterCv(dblFlow As Double, dblDifferentialPressures As Double) As Double
        If dblFlow <= 0 OrElse dblDifferentialPressures <= 0 Then Return 0
        ' Cv = Q/√ΔP. For example, 20 at ΔP 4 gives 10.
        Return dblFlow / Math.Sqrt(dblDifferentialPressures)
    End Function

    Private Shared Function CalculateEuWaterKvs(dblFlow As Double, dblDifferentialPressures As Double) As Double
        If dblFlow <= 0 OrElse dblDifferentialPressures <= 0 Then Return 0
        ' Flow 10 at 400 gives 10/√4 = 5.
        Return dblFlow / Math.Sqrt(dblDifferentialPressures / 100) ' bar conversion
    End Function

    Private Shared Function CalculateAmSteamCv(dblFlow As Double, dblInletPressure As Double, intSelectedControl As ActuatorControl) As Double
        If dblFlow <= 0 OrElse dblInletPressure <= 0 Then Return 0
        Dim dblPressureDrop As Double = 0
        Dim dblOutletPressure As Double = 0
        ' Both values come back through the ByRef arguments.
        CalculateAmSteamPressureDrop(dblInletPressure, dblPressureDrop, dblOutletPressure, intSelectedControl)

        ' Cv = W/(3·√(ΔP·P2)), using the drop and outlet pressure estimated from the inlet alone.
        Return dblFlow / (3 * Math.Sqrt(dblPressureDrop * dblOutletPressure))
    End Function

    Public Shared Sub CalculateAmSteamPressureDrop(dblInletPressure As Double, ByRef dblPressureDrop As Double, ByRef dblOutletPressure As Double, intSelectedControl As ActuatorControl)
        ' For a control type not handled below, dblPressureDrop keeps whatever value the caller
        ' passed in.
        If intSelectedControl = ActuatorControl.OnOff Then
            dblPressureDrop = 0.1 * dblInletPressure
        ElseIf intSelectedControl = ActuatorControl.Modulating OrElse intSelectedControl = ActuatorControl.Unknown Then
            If dblInletPressure <= 15 Then
                ' Inlet 10 (modulating) gives a drop of 8 and an outlet of 10 + 14.7 − 8 = 16.7.
                dblPressureDrop = 0.8 * dblInletPressure
            Else
                ' Inlet 100 gives 0.42·114.7 = 48.174 and an outlet of 66.526.
                dblPressureDrop = 0.42 * (dblInletPressure + 14.7)
            End If
        End If

        dblOutletPressure = dblInletPressure + 14.7 - dblPressureDrop
    End Sub

    Public Shared Function FindMinimumPipeSize(intPipeSizeValue As Integer, intRegion As DalvirixRegion) As Integer
        ' The EU region is not sized here, and the caller receives -1.
        If intRegion = DalvirixRegion.EU Then Return -1

        Dim tblValveBodySize As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodySize", intRegion)
        Dim lupValue As LookUpValue = tblValveBodySize.FindByValue(intPipeSizeValue)
        Dim strText As String = lupValue.DefaultDisplayText
        ' The lookup value's display text is parsed into inches, so both fractional-inch and mm
        ' texts work.
        Dim dblSizingValue As Double = ParseSize(strText)

        If dblSizingValue <= 6 Then
            If dblSizingValue = 1.25 Then
                ' 1-1/4" maps straight to 3/4" instead of to half its size.
                Return tblValveBodySize.GetValue("3/4""", intRegion)
            Else
                ' Up to 6", the minimum is half the size, looked up by text. For example, 4" finds
                ' "2"" and 3" finds "1-1/2"".
                Dim strFindSize As String = ConvertDoubleToInches(dblSizingValue / 2)
                Return tblValveBodySize.GetValue(strFindSize, intRegion)
            End If
        Else
            ' Above 6", the lookup value itself is reduced by 2, not the size in inches.
            Return intPipeSizeValue - 2
        End If
    End Function

    Public Shared Function RoundCalculatedPipeSizeDown(dblCalculatedPipeSize As Double) As Integer
        Dim tblValveBodySizeEU As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodySize").FilterByRegion(DalvirixRegion.EU)
        Dim intFoundValue As Integer = 0

        For Each lupItem As Data.LookUpValue In tblValveBodySizeEU
            ' Only entries with a larger Value than the current match are considered, so the
            ' result is the largest Value whose size does not exceed the calculated size. It is 0
            ' if none fits.
            If intFoundValue >= lupItem.Value Then Continue For
            ' Sizes are compared in inches, as ParseSize converts mm texts. For example, "50mm"
            ' becomes about 1.97.
            Dim dblValue As Double = ParseSize(lupItem.GetDisplayText())
            If dblValue <= dblCalculatedPipeSize Then intFoundValue = lupItem.Value
        Next

        Return intFoundValue
    End Function

    Public Shared Function ParseSize(strValue As String) As Double
        If strValue.EndsWith("mm") Then
            ' An mm text is converted to inches; 25.4mm gives 1.
            Dim dblValue As Double = SwDouble.Parse(strValue.Replace("mm", ""), 0, False) * (1 / 25.4)
            Return dblValue
        End If
        strValue = strValue.Replace("""", "")
        ' A whole number and a fraction are joined by "-", so "1-1/2" splits into 1 and 1/2 and
        ' sums to 1.5.
        Dim strSplit = strValue.Split("-"c)
        Dim dblResult As Double = 0
        For Each strItem As String In strSplit
            If strItem.Contains("/") Then
                dblResult += CDbl(strItem.Split("/"c)(0).Trim) / CDbl(strItem.Split("/"c)(1).Trim)
            Else
                dblResult += CDbl(strItem.Trim)
            End If
        Next
        Return dblResult
    End Function

    Private Shared Function ConvertDoubleToInches(dblValue As Double) As String
        Dim strResult As String = String.Empty
        ' Split into whole number and fraction
        If dblValue >= 1 Then
            strResult = CInt(Math.Truncate(dblValue)).ToString()
            dblValue -= Math.Truncate(dblValue)
        End If
        If dblValue > 0 Then
            If strResult <> String.Empty Then strResult &= "-"
            ' Only quarter-inch fractions are written. For example, 1.5 becomes 1-1/2" and 0.75
            ' becomes 3/4".
            Select Case dblValue
                Case 0.25 : strResult &= "1/4"
                Case 0.5 : strResult &= "1/2"
                Case 0.75 : strResult &= "3/4"
            End Select
        End If

        strResult &= """"
        Return strResult
    End Function

    Private Shared Function CalculateEuSteamKv(dblFlow As Double, dblInletPressure As Double, dblOutletPressure As Double) As Double
        ' The guard also keeps the pressure ratio and specific volumes free of division by zero.
        If dblFlow <= 0 OrElse dblInletPressure <= 0 OrElse dblOutletPressure <= 0 Then Return 0
        Dim inputs As New SteamCalcInputs(dblFlow, dblInletPressure, dblOutletPressure)
        Dim outputs As SteamCalcOutputs = inputs.CalcOutputs()
        Return outputs.Kv
    End Function

    Public Shared Function CalculateSteamMinDN(dblFlow As Double, dblInletPressure As Double, dblOutletPressure As Double) As Double
        ' Runs the same pipeline as CalculateEuSteamKv but returns MinDN instead of Kv.
        If dblFlow <= 0 OrElse dblInletPressure <= 0 OrElse dblOutletPressure <= 0 Then Return 0
        Dim inputs As New SteamCalcInputs(dblFlow, dblInletPressure, dblOutletPressure)
        Dim outputs As SteamCalcOutputs = inputs.CalcOutputs()
        Return outputs.MinDN
    End Function

    Public Shared Function FindMinBodySizeValue(dblBodySize As Double) As Integer
        Dim intResult As Integer = 0
        For Each lupBodySize As Data.LookUpValue In LookUpTableDictionary.FindLookUpTable("ValveBodySize", DalvirixRegion.EU)
            ' Returns the first EU entry whose size reaches the requested one, so the result
            ' depends on the table order. It is 0 if no entry is large enough.
            Dim dblDisplaySize As Double = Types.SwDouble.Parse(lupBodySize.DefaultDisplayText, 0, False)
            If dblDisplaySize >= dblBodySize Then
                intResult = lupBodySize.Value
                Return intResult
            End If
        Next
        Return intResult
    End Function

End Class

Public Class SteamCalcOutputs
    Public Property Kv As Double
    Public Property MinDN As Double

    Public Shared Function CalcOutputs(inputs As SteamCalcInputs, step1 As SteamCalcStep1, step2 As SteamCalcStep2) As SteamCalcOutputs
        Dim outputs As New SteamCalcOutputs
        ' Because Qv = Qm/ρ1, the numerator equals the mass flow; Y and x come from step 1, and ρ1
        ' comes from step 2.
        outputs.Kv = step2.Qv * step2.Rho1 / (31.6 * step1.Y * Math.Pow(step1.X * inputs.P1 * step2.Rho1, 0.5))
        ' Uses the outlet density ρ2, so a lower outlet pressure yields a larger minimum diameter.
        outputs.MinDN = Math.Pow(3.54 * inputs.Qm / step2.Rho2, 0.5)
        Return outputs
    End Function
End Class

Public Class SteamCalcInputs
    Public Property Qm As Double

    Public Property P1 As Double

    Public Property P2 As Double

    Public Sub New()

    End Sub

    Public Sub New(dblFlow As Double, dblInletPressure As Double, dblOutletPressure As Double)
        Qm = dblFlow
        ' Pressures arrive in the application's internal unit and are converted to bar; the flow
        ' is kept as given.
        Dim pu = DalvirixGlobals.Current.Units.Pressure
        Dim cf As Double = pu.GetConversionFactor(pu.InternalUnit, PressureUnits.Units.bar)
        P1 = dblInletPressure * cf
        P2 = dblOutletPressure * cf
    End Sub
    Public Function CalcOutputs() As SteamCalcOutputs
        ' The order is fixed: step 2 needs step 1's constants, and the outputs need both steps.
        Dim step1 = SteamCalcStep1.CalcStep1(Me)
        Dim step2 = SteamCalcStep2.CalcStep2(Me, step1)
        Dim result As SteamCalcOutputs = SteamCalcOutputs.CalcOutputs(Me, step1, step2)
        Return result
    End Function
End Class

Public Class SteamCalcStep1
    Public Property DeltaP As Double
    Public Property X As Double
    Public Property gamma As Double = 1.13
    Public Property FGamma As Double = 0.81
    Public Property Y As Double
    Public Property Xt As Double = 0.72
    Public Property t1 As Double = 150
    ''' <summary>
    ''' Equals t1 + 273.15 but is a separate default, so changing t1 alone does not change the
    ''' temperature used in CalcSpecificVolumn.
    ''' </summary>
    Public Property Temp1 As Double = 423.15
    Public Property R As Double = 47.06

    Public Shared Function CalcStep1(inputs As SteamCalcInputs) As SteamCalcStep1
        Dim result As New SteamCalcStep1
        result.DeltaP = inputs.P1 - inputs.P2
        ' Relative pressure drop x, which needs a non-zero P1.
        result.X = result.DeltaP / inputs.P1
        ' With the defaults, the divisor is 3·0.81·0.72 = 1.7496. P1 10 and P2 6 give x = 0.4 and
        ' Y ≈ 1 − 0.229 = 0.771.
        result.Y = 1 - result.X / (3 * result.FGamma * result.Xt)
        Return result
    End Function

End Class

Public Class SteamCalcStep2
    Public Property V1 As Double
    Public Property Rho1 As Double
    Public Property V2 As Double
    Public Property Rho2 As Double
    Public Property Qv As Double

    Public Shared Function CalcStep2(inputs As SteamCalcInputs, step1 As SteamCalcStep1) As SteamCalcStep2
        Dim result As New SteamCalcStep2
        result.V1 = CalcSpecificVolumn(inputs.P1, step1)
        ' Density is the reciprocal of specific volume.
        result.Rho1 = result.V1 ^ -1
        result.V2 = CalcSpecificVolumn(inputs.P2, step1)
        result.Rho2 = result.V2 ^ -1
        ' Volumetric flow at inlet conditions.
        result.Qv = inputs.Qm / result.Rho1
        Return result
    End Function

    Public Shared Function CalcSpecificVolumn(p As Double, step1 As SteamCalcStep1) As Double
        ' The temperature is the fixed Temp1 from step 1, so only the pressure p (in bar) varies
        ' between the inlet and outlet calls.
        Dim part1 As Double = step1.R * step1.Temp1 / (p * 10193.67991845056)
        Dim part2 As Double = 0.9172 / ((step1.Temp1 / 100) ^ 2.82)
        Dim part3 As Double = (p * 100000 / 9.81) ^ 2
        Dim part4 As Double = ((1.3088 * 10 ^ -4) / ((step1.Temp1 / 100) ^ 14))
        Dim part5 As Double = (4.379 * 10 ^ 7 / ((step1.Temp1 / 100) ^ 31.6))
        Dim result As Double = part1 - part2 - part3 * (part4 + part5)
        Return result
    End Function

End Class
