''' <summary>
''' Builds a pipe package type code and smart code from its parts. Initialize runs first and sets
''' PipePackage to "P", then "P", "2"/"3" or "Z" by body style, then "S" for the supply side (also
''' setting IsSupplySide), then "X" when extensions are needed; a supply-side PICCV with extensions
''' gives "PPSX". StoreNomenclature files each row into the union, MBV, strainer or hose slot and
''' calls Combine every time. Combine joins the parts with underscores for TypeCode. For SmartCode
''' it strips every "X" from the slots and appends them to PipePackage. Hose starts as "0", meaning
''' no hose.
''' </summary>
Public Class PipingNomenclature
    'This class will be used to calculate the complete smartcode nomenclature

#Region " Valve Characteristic strings "
    Public Const PICCV As Char = "P"
    Public Const CCV2 As Char = "2"
    Public Const CCV3 As Char = "3"
    Public Const ZONE As Char = "Z"

    Public Const SUPPLY As Char = "S"
    Public Const EXTENSIONS As Char = "X"
    Public Const NOHOSE As Char = "0"
#End Region

    Public PipePackage As String
    Public Union As String
    'MBV or Strainer- these bariables store the complete nomenclature including IsolationValve
    Public MBVIsolationValve As String
    Public StrainerIsolationValve As String
    Public Hose As String = NOHOSE
    Public TypeCode As String
    Public SmartCode As String
    Public IsSupplySide As Boolean = False

    Public Sub New()

    End Sub

    Public Sub Combine()
        'This subroutine will concatenate the component strings into one complete Type Code and Smart Code

        'Strainer and Mbv values include isolation valve 
        TypeCode = Me.PipePackage & "_" & Me.Union & "_" & Me.MBVIsolationValve & "_" & Me.StrainerIsolationValve & "_" & Me.Hose

        Dim thisString As String = Union + MBVIsolationValve + StrainerIsolationValve + Hose
        If thisString <> String.Empty Then
            thisString = thisString.Replace("X", "")
        End If
        SmartCode = PipePackage + thisString

    End Sub

    Public Sub Initialize(ByVal intValveBodyStyle As Int32, ByVal intValvePattern As Int32, ByVal strLocation As String, ByVal boolExtensionsRequired As Boolean)
        'This will start building nomenclature for pipe package

        Dim thisPart As String = PICCV
        Select Case intValveBodyStyle
            Case ValveBodyStyle.PICCV : thisPart &= PIPINGNOMENCLATURE.PICCV
            Case ValveBodyStyle.CCV : If intValvePattern = ValvePattern.TwoWay Then thisPart &= PIPINGNOMENCLATURE.CCV2 Else thisPart &= PIPINGNOMENCLATURE.CCV3
            Case ValveBodyStyle.Zone : thisPart &= PIPINGNOMENCLATURE.ZONE
        End Select
        If strLocation = PipingPackageLocation.SUPPLYSIDE Then
            thisPart &= PIPINGNOMENCLATURE.SUPPLY
            Me.IsSupplySide = True
        End If
        If boolExtensionsRequired Then thisPart &= PIPINGNOMENCLATURE.EXTENSIONS

        Me.PipePackage = thisPart
    End Sub

    Public Sub StoreNomenclature(ByVal ppComponent As PipingPackageComponent, ByVal strRowNomenclature As String)

        Select Case ppComponent.ComponentType
            Case PipingComponentTypes.Hose
                Me.Hose = strRowNomenclature
            Case PipingComponentTypes.Iso_Valve
                If ppComponent.BoxNumber = 9 Then Exit Sub
                If Not Me.IsSupplySide Then
                    If ppComponent.BoxNumber = 4 Then
                        Me.MBVIsolationValve = strRowNomenclature
                    Else
                        Me.StrainerIsolationValve = strRowNomenclature
                    End If
                Else
                    If ppComponent.BoxNumber = 4 Then
                        Me.StrainerIsolationValve = strRowNomenclature
                    Else
                        Me.MBVIsolationValve = strRowNomenclature
                    End If
                End If
            Case PipingComponentTypes.MBV
                Me.MBVIsolationValve = strRowNomenclature
            Case PipingComponentTypes.Strainer
                Me.StrainerIsolationValve = strRowNomenclature
            Case PipingComponentTypes.Union
                Me.Union = strRowNomenclature
        End Select
        Combine()

    End Sub

End Class
