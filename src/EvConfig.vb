' Holds six settings as strings and converts them to and from one comma-separated line in a fixed
' field order. FromString uses GetPart so that missing trailing fields become empty.
' GetConfiguredPartNumber appends the same fields, without commas, after a prefix built from a
' valve part number and an actuator part number.
Option Strict On
Public Class EvConfig
    Public MaxFlow As String
    Public Position As String
    Public DeltaTManager As String
    Public DeltaTSetpoint As String
    Public Setup As String
    Public ControlSignal As String

    ''' <summary>
    ''' Fields holding Nothing are written as empty text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return MaxFlow & "," & Position & "," & DeltaTManager & "," & DeltaTSetpoint & "," & Setup & "," & ControlSignal
    End Function

    Public Sub FromString(ByVal strConfig As String)
        Dim strParts As String() = strConfig.Split(","c)
        MaxFlow = GetPart(strParts, 0)
        Position = GetPart(strParts, 1)
        DeltaTManager = GetPart(strParts, 2)
        DeltaTSetpoint = GetPart(strParts, 3)
        Setup = GetPart(strParts, 4)
        ControlSignal = GetPart(strParts, 5)
    End Sub

    ''' <summary>
    ''' Splitting "a,b" gives two parts, so indexes 2 to 5 return empty.
    ''' </summary>
    Public Function GetPart(ByVal strparts As String(), ByVal intIx As Integer) As String

        If strparts.Length > intIx Then
            Return strparts(intIx)
        Else
            Return String.Empty
        End If

    End Function

    ''' <summary>
    ''' A field holding Nothing equals String.Empty here, so it counts as empty.
    ''' </summary>
    Public Function NotEmpty() As Boolean
        Return (Not MaxFlow = String.Empty OrElse Not Position = String.Empty OrElse Not DeltaTManager = String.Empty OrElse Not DeltaTSetpoint = String.Empty OrElse Not Setup = String.Empty OrElse Not ControlSignal = String.Empty)
    End Function

    ''' <summary>
    ''' The valve number needs at least four characters and the actuator number at least two, or
    ''' Substring throws. Prefixes not listed below add nothing. For example, "ABCD12" and "LR24"
    ''' with fields 1 to 6 give "ABCD+LMC123456".
    ''' </summary>
    Public Function GetConfiguredPartNumber(ByVal strValveMfgPartNumber As String, ByVal strActuatorMfgPartNumbers As String) As String
        Dim strNewConfig As String = strValveMfgPartNumber.Substring(0, 4) & "+"
        Dim strActPrefix As String = strActuatorMfgPartNumbers.Substring(0, 2)
        If strActPrefix = "LR" Then
            strNewConfig &= "LMC"
        ElseIf strActPrefix = "NR" Then
            strNewConfig &= "NMC"
        ElseIf strActPrefix = "AR" Then
            strNewConfig &= "AMA"
        ElseIf strActPrefix = "GR" Then
            strNewConfig &= "GMA"
        ElseIf strActPrefix = "AK" Then
            strNewConfig &= "AKMA"
        ElseIf strActPrefix = "GK" Then
            strNewConfig &= "GKMA"
        End If
        strNewConfig &= ToString.Replace(",", "")

        Return strNewConfig
    End Function

End Class
