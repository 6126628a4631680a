''' <summary>
''' Holds the jackshaft configuration choices and shared, writable part number, price, assembly
''' price and prefix values.
''' </summary>
Public Class DamperJackshaft
  Public Enum Configuration
    None
    Assembly
    Accessory
    JackshaftOnly
  End Enum
  Public Shared PartNumber As String = "ZG-JSL"
  Public Shared Price As Decimal = 250
  Public Shared AssemblyPrice As Decimal = 200
  Public Shared AssemblyPrefix As String = "JSL"
End Class
