''' <summary>
''' Sets up and runs a steam calculation form. Initialize fills the caption, labels and button text
''' from translation lookups. The button click reads P1, P2 and Qm from text boxes, runs three
''' calculation stages in order, passing each stage the earlier results, and shows every value to
''' two decimals.
''' </summary>
Public Class frmSteamCalculation

  Public Sub Initialize()

    Me.Text = DalvirixTextTranslations.GetText("lblSteamCalculation", "")

    lblFlowQm.Text = DalvirixTextTranslations.GetText("lblFlowQm", "")
    lblInlet.Text = DalvirixTextTranslations.GetText("lblInletPressureP1", "")
    lblOutlet.Text = DalvirixTextTranslations.GetText("lblOutletPressureP2", "")

    btnCalc.Text = DalvirixTextTranslations.GetText("btnCalculate", "")

  End Sub

  Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click

    Dim scInputs As New SteamCalcInputs

    scInputs.P1 = Aldenor.Types.SwDouble.Parse(Me.txtP1.Text, 0.0, False)
    scInputs.P2 = Aldenor.Types.SwDouble.Parse(Me.txtP2.Text, 0.0, False)
    scInputs.Qm = Aldenor.Types.SwDouble.Parse(Me.txtQm.Text, 0.0, False)

    ' Step 1 works from the parsed inputs alone.
    Dim step1 As SteamCalcStep1 = SteamCalcStep1.CalcStep1(scInputs)

    ' "F2" rounds for display only, so 3.456 shows as 3.46.
    Me.txtDp.Text = step1.DeltaP.ToString("F2")
    Me.txtX.Text = step1.X.ToString("F2")
    Me.txtGamma.Text = step1.gamma.ToString("F2")
    Me.txtFGamma.Text = step1.FGamma.ToString("F2")
    Me.txtY.Text = step1.Y.ToString("F2")
    Me.txtXt.Text = step1.Xt.ToString("F2")
    Me.txtt1.Text = step1.t1.ToString("F2")
    Me.txtTemp1.Text = step1.Temp1.ToString("F2")
    Me.txtR.Text = step1.R.ToString("F2")

    ' Step 2 takes step 1's results, so it must run after step 1.
    Dim step2 As SteamCalcStep2 = SteamCalcStep2.CalcStep2(scInputs, step1)

    Me.txtV1.Text = step2.V1.ToString("F2")
    Me.txtRho1.Text = step2.Rho1.ToString("F2")
    Me.txtV2.Text = step2.V2.ToString("F2")
    Me.txtRho2.Text = step2.Rho2.ToString("F2")
    Me.txtQv.Text = step2.Qv.ToString("F2")

    ' The outputs need the inputs and both steps, so this stage comes last.
    Dim outputs As SteamCalcOutputs = SteamCalcOutputs.CalcOutputs(scInputs, step1, step2)

    Me.txtKv.Text = outputs.Kv.ToString("F2")
    Me.txtMinDn.Text = outputs.MinDN.ToString("F2")

  End Sub
End Class
