''' <summary>
''' Effective differential pressure range (minimum and maximum Dpv) of one pressure independent
''' valve, for sequence 1 and sequence 2, in internal pressure units. Zero means no value.
''' </summary>
Public Class ValveEffectiveDpvRange

    Public Property ValveBodyStyle As ValveBodyStyle = ValveBodyStyle.Unknown

    Public Property MinDpvSequence1 As Double

    Public Property MaxDpvSequence1 As Double

    Public Property MinDpvSequence2 As Double

    Public Property MaxDpvSequence2 As Double

End Class
