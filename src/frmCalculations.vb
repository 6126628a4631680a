' Computes a water flow from user inputs and hands it back to the caller through the Flow
' property. Initialize picks one layout by region: the AM panel with two GPM methods, or the V100
' panel for every other region. It moves that panel into grpFlow and sizes the form around it.
' Each input box's TextChanged handler recomputes its method's result, writes it to an output box
' and assigns Flow, whose setter enables the transfer button only while Flow is above zero. The
' dialog hides with OK or Cancel, so the caller can still read Flow, Power and DeltaTEu
' afterwards.
Imports VB = Microsoft.VisualBasic
Imports Aldenor.Types
Imports Aldenor.Windows.Forms

Public Class frmCalculations

    Private mvarFlow As Double
    Public Property Flow() As Double
        Set(ByVal value As Double)

            mvarFlow = value
            ' Every assignment goes through here, including the ByRef TryParse calls in
            ' EnableAmMethods, so the transfer button always tracks the current value.
            FlowValueChanged()

        End Set
        Get

            Return mvarFlow

        End Get
    End Property

    Public ReadOnly Property Power() As Double
        Get

            ' The text box is parsed again on each read; nothing is cached.
            Return SwDouble.Parse(txtPower.Text, 0, False)

        End Get
    End Property

    Public ReadOnly Property DeltaTEu() As Double
        Get

            Return SwDouble.Parse(txtDeltaTEu.Text, 0, False)

        End Get
    End Property


#Region "Initialize Form"

    Public Sub Initialize(ByVal intRegion As DalvirixRegion)

        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        Dim txtCFMobj As SwTextboxWrapper = New SwTextboxWrapper(txtCfm, SwTextboxWrapper.SwTextboxValidationType.swPositiveNumbers, -1)
        Dim txtDeltaTAirObj As SwTextboxWrapper = New SwTextboxWrapper(txtDeltaTAir, SwTextboxWrapper.SwTextboxValidationType.swPositiveNumbers, -1)
        Dim txtDeltaTWaterObj As SwTextboxWrapper = New SwTextboxWrapper(txtDeltaTWater, SwTextboxWrapper.SwTextboxValidationType.swPositiveNumbers, -1)
        Dim txtBtuhObj As SwTextboxWrapper = New SwTextboxWrapper(txtBtuh, SwTextboxWrapper.SwTextboxValidationType.swPositiveNumbers, -1)
        Dim txtDeltaTAmObj As SwTextboxWrapper = New SwTextboxWrapper(txtDeltaTAm, SwTextboxWrapper.SwTextboxValidationType.swPositiveNumbers, -1)
        Dim txtPowerObj As SwTextboxWrapper = New SwTextboxWrapper(txtPower, SwTextboxWrapper.SwTextboxValidationType.swPositiveNumbers, -1)
        Dim txtDeltaTEuObj As SwTextboxWrapper = New SwTextboxWrapper(txtDeltaTEu, SwTextboxWrapper.SwTextboxValidationType.swPositiveNumbers, -1)

        ' AM gets the GPM methods; every other region the European V100 panel.
        Dim pnlObj As Panel = If(intRegion = DalvirixRegion.AM, pnlAm, pnlEu)
        Dim pnlRemove As Panel = If(intRegion = DalvirixRegion.AM, pnlEu, pnlAm)

        ' The group is 10 wider and 20 taller than the panel, leaving room for the (5,15) offset
        ' set below. For example, a 300x200 panel gives a 310x220 group and a 350x310 form.
        grpFlow.Width = pnlObj.Width + 10
        grpFlow.Height = pnlObj.Height + 20

        ' The chosen panel is reparented into the group box.
        Me.Controls.Remove(pnlObj)
        grpFlow.Controls.Add(pnlObj)
        pnlObj.Location = New Point(5, 15)

        ' The unused panel is only hidden, so its controls and handlers still exist.
        pnlRemove.Visible = False

        Width = grpFlow.Width + 40
        Height = grpFlow.Height + 90

        ' Stays disabled until a calculation produces a positive Flow.
        btnTransferCalc.Enabled = False

    End Sub

#End Region


    Private Sub FlowValueChanged()
        ' Zero results, which come from blank input or a zero delta T, keep the transfer button
        ' disabled.
        btnTransferCalc.Enabled = Flow > 0
    End Sub

#Region "Method Buttons"

    Private Sub optMethodA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMethodA.CheckedChanged
        EnableAmMethods()
    End Sub

    Private Sub optMethodB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMethodB.CheckedChanged
        EnableAmMethods()
    End Sub

    ''' <summary>
    ''' Both radio handlers call this when the selection changes, so it runs twice per switch.
    ''' </summary>
    Private Sub EnableAmMethods()
        pnlAmMethodB.Enabled = optMethodB.Checked
        pnlAmMethodA.Enabled = optMethodA.Checked

        ' Flow is reloaded from the selected method's output box. Because Flow is passed ByRef, a
        ' failed parse copies 0 back into it.
        If optMethodA.Checked Then
            Double.TryParse(txtGpmA.Text, Flow)
        Else
            Double.TryParse(txtGpmB.Text, Flow)
        End If
    End Sub

#End Region

    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferCalc.Click

        ' The form is hidden rather than closed, so the instance and its values remain readable by
        ' the caller.
        DialogResult = DialogResult.OK
        Me.Visible = False

    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        DialogResult = DialogResult.Cancel
        Me.Visible = False

    End Sub


#Region "Air Flow Method A"

    Private Sub txtCfm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCfm.TextChanged
        CalculateAmGpmA()
    End Sub

    Private Sub txtDeltaTAir_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeltaTAir.TextChanged
        CalculateAmGpmA()
    End Sub

    Private Sub txtDeltaTWater_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeltaTWater.TextChanged
        CalculateAmGpmA()
    End Sub

    Private Sub CalculateAmGpmA()

        Dim dblCfm As Double
        Double.TryParse(txtCfm.Text, dblCfm)

        Dim dblDeltaTair As Double
        Double.TryParse(txtDeltaTAir.Text, dblDeltaTair)

        Dim dblDeltaTWater As Double
        Double.TryParse(txtDeltaTWater.Text, dblDeltaTWater)

        Dim dblGpm As Double = 0
        ' A zero water delta T leaves the result at 0 instead of dividing by zero. For example,
        ' 1000 cfm, an air delta of 20 and a water delta of 10 give 21600 / 5000 = 4.32.
        If dblDeltaTWater <> 0 Then

            dblGpm = dblCfm * 1.08 * dblDeltaTair / (dblDeltaTWater * 500)
            dblGpm = Math.Round(dblGpm, 2)

        End If

        Flow = dblGpm
        txtGpmA.Text = dblGpm.ToString("0.00")

    End Sub

#End Region


    Private Sub txtBtuh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBtuh.TextChanged
        CalculateAmGpmB()
    End Sub

    Private Sub txtDeltaT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeltaTAm.TextChanged
        CalculateAmGpmB()
    End Sub

    Private Sub CalculateAmGpmB()

        Dim dblBtuh As Double
        Double.TryParse(txtBtuh.Text, dblBtuh)

        Dim dblDeltaT As Double
        Double.TryParse(txtDeltaTAm.Text, dblDeltaT)

        Dim dblGpm As Double = 0
        If dblDeltaT <> 0 Then

            ' For example, 60000 Btuh with a delta T of 20 gives 60000 / 10008 ≈ 5.995, which
            ' rounds to 6.00.
            dblGpm = dblBtuh / (dblDeltaT * 60 * 8.34)
            dblGpm = Math.Round(dblGpm, 2)
        End If

        Flow = dblGpm
        txtGpmB.Text = dblGpm.ToString("0.00")

    End Sub


#Region "Europe V100"

    Private Sub txtPower_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPower.TextChanged
        CalculateEuV100()
    End Sub

    Private Sub txtDeltaTEu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeltaTEu.TextChanged
        CalculateEuV100()
    End Sub

    Private Sub CalculateEuV100()

        Dim dblPower As Double
        Double.TryParse(txtPower.Text, dblPower)

        Dim dblDeltaT As Double
        Double.TryParse(txtDeltaTEu.Text, dblDeltaT)

        Dim dblV100 As Double = 0
        If dblDeltaT <> 0 Then

            ' For example, a power of 10000 with a delta T of 20 gives 10000 / 23.26 ≈ 429.92.
            dblV100 = dblPower / (dblDeltaT * 1.163)
            dblV100 = Math.Round(dblV100, 2)

        End If

        ' In this layout Flow carries the V100 value, which enables the same transfer button.
        Flow = dblV100
        txtV100.Text = dblV100.ToString("0.00")

    End Sub

#End Region


End Class
