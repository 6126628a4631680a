''' <summary>
''' Names the valve type strings that ParseNomenclature assigns to ValveType.
''' </summary>
Public Class PipingPackageValveType

    Public Const PICCV As String = "PICCV"
    Public Const CCV2 As String = "CCV"
    Public Const CCV3 As String = "CCV3"
    Public Const ZONE As String = "ZONE"

    Public Sub New()

    End Sub

End Class
