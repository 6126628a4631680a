''' <summary>
''' Bundles the flow, pressure, differential pressure, Cv/Kvs and pipe size values of one valve
''' application as public fields, with separate S2 counterparts. It performs no calculation.
''' </summary>
Public Class ValveApplicationParameters

#Region "Variables"

    Public Flow As Double
    Public FlowS2 As Double
    Public InletPressure As Double
    Public OutletPressure As Double
    Public DifferentialPressure As Double
    Public DifferentialPressureS2 As Double
    Public CvKvs As Double
    Public CvKvsS2 As Double
    Public MinDpv As Double
    Public MinDpv2 As Double
    Public MaxDpv As Double
    Public PipeSize As String
    Public PipeSizeMetric As String
    Public PipeSizeValue As Integer

    Public ActualDifferentialPressure As Double
    Public ActualDifferentialPressure60 As Double

    Public Power As Double
    Public DeltaTemp As Double

#End Region

#Region "Constructor"

    Public Sub New()

        'Empty constructor

    End Sub

    ''' <summary>
    ''' The parameters come in the order MinDpv, MaxDpv, MinDpv2, which differs from the field
    ''' order, so positional callers must follow this signature. The pipe size fields, the actual
    ''' differential pressures, Power and DeltaTemp keep their defaults.
    ''' </summary>
    Public Sub New(ByVal dblFlow As Double, ByVal dblFlowS2 As Double, ByVal dblInletPressure As Double, ByVal dblOutletPressure As Double, ByVal dblDeltaP As Double, ByVal dblDeltaPS2 As Double, ByVal dblCvKvs As Double, ByVal dblCvKvsS2 As Double, ByVal dblMinDpv As Double, ByVal dblMaxDpv As Double, ByVal dblMinDpv2 As Double)
        Me.Flow = dblFlow
        Me.FlowS2 = dblFlowS2
        Me.InletPressure = dblInletPressure
        Me.OutletPressure = dblOutletPressure
        Me.DifferentialPressure = dblDeltaP
        Me.DifferentialPressureS2 = dblDeltaPS2
        Me.CvKvs = dblCvKvs
        Me.CvKvsS2 = dblCvKvsS2
        Me.MinDpv = dblMinDpv
        Me.MaxDpv = dblMaxDpv
        Me.MinDpv2 = dblMinDpv2
    End Sub

#End Region

End Class
