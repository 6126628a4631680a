''' <summary>
''' Reads P1, P2 and Qm from the form, then runs three calculation stages in a fixed order and shows
''' their results. Each later stage takes the inputs and the earlier stage results, so step 1, step
''' 2 and the outputs stage must run in that sequence.
''' </summary>
Public Class frmSteamCalculation


    ''' <summary>
    ''' Implements the calculation code for utf20060814001 Vapor sizing WinCalc
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Dim inputs As New SteamCalcInputs
        inputs.P1 = Types.SwDouble.Parse(txtP1.Text, 0)
        inputs.P2 = Types.SwDouble.Parse(txtP2.Text, 0)
        inputs.Qm = Types.SwDouble.Parse(txtQm.Text, 0)
        Dim step1 As SteamCalcStep1 = SteamCalcStep1.CalcStep1(inputs)
        ' Every result is shown with the "F2" format, so a value such as 3.456 appears as "3.46".
        txtDp.Text = step1.DeltaP.ToString("F2")
        txtX.Text = step1.X.ToString("F2")
        txtGamma.Text = step1.gamma.ToString("F2")
        txtFGamma.Text = step1.FGamma.ToString("F2")
        txtY.Text = step1.Y.ToString("F2")
        txtXt.Text = step1.Xt.ToString("F2")
        txtt1.Text = step1.t1.ToString("F2")
        txtTemp1.Text = step1.Temp1.ToString("F2")
        txtR.Text = step1.R.ToString("F2")
        ' Step 2 takes the step 1 results, so it cannot run before step 1.
        Dim step2 As SteamCalcStep2 = SteamCalcStep2.CalcStep2(inputs, step1)
        txtV1.Text = step2.V1.ToString("F2")
        txtRho1.Text = step2.Rho1.ToString("F2")
        txtV2.Text = step2.V2.ToString("F2")
        txtRho2.Text = step2.Rho2.ToString("F2")
        txtQv.Text = step2.Qv.ToString("F2")
        ' The final stage takes the inputs and both earlier stages' results.
        Dim outputs As SteamCalcOutputs = SteamCalcOutputs.CalcOutputs(inputs, step1, step2)
        txtKv.Text = outputs.Kv.ToString("F2")
        txtMinDn.Text = outputs.MinDN.ToString("F2")

    End Sub

End Class
