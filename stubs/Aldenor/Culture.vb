' Stands in for the Aldenor framework (SwCulture, namespace Aldenor.Dalvirix.Globalization): culture settings.
Namespace Aldenor.Dalvirix.Globalization

    Public Class SwCulture

        ''' <summary>The current culture's decimal separator.</summary>
        Public Shared ReadOnly Property DecimalSeparator As String
            Get
                Return System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            End Get
        End Property

        Public Shared ReadOnly Property DecimalSeperator As String
            Get
                Return DecimalSeparator
            End Get
        End Property

    End Class

End Namespace
