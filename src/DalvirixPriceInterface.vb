''' <summary>
''' Contract for getting a part's current price, as a Double, from a part identifier string.
''' </summary>
Public Interface DalvirixPriceInterface
    Function GetCurrentPrice(ByVal dalvirixPart As String) As Double
End Interface
