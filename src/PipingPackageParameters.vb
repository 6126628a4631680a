''' <summary>
''' Carries the selections for one piping package as public fields with no logic: coil size,
''' component fittings and sizes, price, valve details, and a linked record of table name, assembly
''' id, tagging and quantity.
''' </summary>
Public Class PipingPackageParameters

#Region "Members"

    Public PipingCoilSize As Integer
    Public PipingComponentType As String
    Public PipingComponentBodyFitting As String
    Public PipingComponentBodySize As Integer
    Public PipingComponentBoxNumber As Integer
    Public PipingComponentTailFitting As String
    Public PipingComponentTailSize As Integer
    Public PipingComponentHoseSize As Integer
    Public PipingComponentUnitPrice As Double
    Public PipingComponentVenturiNumber As Double
    Public PipingExtensions As String
    Public PipingFlowRate As Double
    Public PipingPackageType As String
    Public PipingPTPort As String
    Public PipingReorderNumber As String
    Public PipingRunoutPipeSize As Integer
    Public PipingValveLocation As String
    Public PipingValvePartNumber As String
    Public PipingValveType As String

    ''' <summary>
    ''' All three names on this line are declared As String.
    ''' </summary>
    Public LinkedTableName, LinkedAssemblyId, LinkedTagging As String
    Public LinkedQty As Integer

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at its default: Nothing for strings and 0 for numbers.
    ''' </summary>
    Public Sub New()
        'default constructor
    End Sub

#End Region


End Class
