''' <summary>
''' Holds a valve's manufacturer, model, type, size, close-off and pattern, plus a free-text
''' competitor note, as public fields with no behavior.
''' </summary>
Public Class RetrofitParameters

#Region "Members"

    Public Manufacturer As String
    Public ModelNumber As String
    Public ValveType As String
    Public ValveTypeText As String
    Public ValveSize As Integer
    Public ValveCloseOff As Integer
    Public ValvePattern As String
    Public CompetitorInfo As String

#End Region

#Region "Constructors"

    Public Sub New()
        'do nothing
    End Sub

#End Region

End Class
