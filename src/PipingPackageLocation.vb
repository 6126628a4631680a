''' <summary>
''' Names the two package locations that the piping code compares against.
''' </summary>
Public Class PipingPackageLocation

    Public Const SUPPLYSIDE As String = "Supply"
    Public Const RETURNSIDE As String = "Return"

    Public Sub New()

    End Sub

End Class
