''' <summary>
''' Declares a public class that defines no fields, methods or event handlers itself.
''' </summary>
Public Class frmDisclaimer

End Class
