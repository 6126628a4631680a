' Holds the selector's per-position piping components, combo-box item lists, flow limits and hose
' adjustment as private properties over backing fields, and exposes the user's flow entry from its
' text box. The box and list properties are plain pass-throughs, so the rest of the partial class
' reads and replaces these values through them. Of the backing fields, only mvarBox4 and mvarBox6
' are declared in this file, both WithEvents, so replacing those components also moves their event
' wiring.
Imports Aldenor.Data.DbField
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports Aldenor.Dalvirix.DalvirixStd


Partial Public Class uctPipingPackagePartSelector
    Inherits DalvirixPartSelector

    ''' <summary>
    ''' Declared WithEvents, so assigning a new component detaches any Handles-clause handlers from
    ''' the old object and attaches them to the new one; assigning Nothing leaves no handlers
    ''' attached.
    ''' </summary>
    Dim WithEvents mvarBox4 As PipingPackageComponent ' MBV
    Dim WithEvents mvarBox6 As PipingPackageComponent

#Region " Class vars and Properties "

    Private Property PipingComponents As List(Of PipingPackageComponent)

    Private Property SizePropertyName As String

    Private Property Box1Hose As PipingPackageComponent
        Get
            Return mvarBox1
        End Get
        Set(ByVal value As PipingPackageComponent)
            mvarBox1 = value
        End Set
    End Property

    Private Property Box2Union As PipingPackageComponent
        Get
            Return mvarBox2
        End Get
        Set(ByVal value As PipingPackageComponent)
            mvarBox2 = value
        End Set
    End Property

    Private Property Box3 As PipingPackageComponent
        Get
            Return mvarBox3
        End Get
        Set(ByVal value As PipingPackageComponent)
            mvarBox3 = value
        End Set
    End Property

    Private Property Box4 As PipingPackageComponent
        Get
            Return mvarBox4
        End Get
        Set(ByVal value As PipingPackageComponent)
            ' Goes through the WithEvents field, so this assignment also rewires event handlers.
            mvarBox4 = value
        End Set
    End Property

    Private Property Box6 As PipingPackageComponent
        Get
            Return mvarBox6
        End Get
        Set(ByVal value As PipingPackageComponent)
            ' Goes through the WithEvents field, so this assignment also rewires event handlers.
            mvarBox6 = value
        End Set
    End Property

    Private Property Box8 As PipingPackageComponent
        Get
            Return mvarBox8
        End Get
        Set(ByVal value As PipingPackageComponent)
            mvarBox8 = value
        End Set
    End Property

    Private Property Box9Bypass As PipingPackageComponent
        Get
            Return mvarBox9
        End Get
        Set(ByVal value As PipingPackageComponent)
            mvarBox9 = value
        End Set
    End Property

    Private Property ComboItemsCoilSize As List(Of PipingComboItem)
        Get
            Return mvarComboItemsCoilSize
        End Get
        Set(ByVal value As List(Of PipingComboItem))
            mvarComboItemsCoilSize = value
        End Set
    End Property

    Private Property ComboItemsRunOutPipeSize As List(Of PipingComboItem)
        Get
            Return mvarComboItemsRunOutPipeSize
        End Get
        Set(ByVal value As List(Of PipingComboItem))
            mvarComboItemsRunOutPipeSize = value
        End Set
    End Property

    Private Property ComboItemsValveSize As List(Of PipingComboItem)
        Get
            Return mvarComboItemsValveSize
        End Get
        Set(ByVal value As List(Of PipingComboItem))
            mvarComboItemsValveSize = value
        End Set
    End Property

    Private Property GPMmax As Double
        Get
            Return mvarGPMmax
        End Get
        Set(ByVal value As Double)
            mvarGPMmax = value
        End Set
    End Property

    Private Property GPMmin As Double
        Get
            Return mvarGPMmin
        End Get
        Set(ByVal value As Double)
            mvarGPMmin = value
        End Set
    End Property

    Private Property UserGPM As Double
        Get
            ' Parsed from the text box on every read and converted to internal flow units under
            ' water mode, so the result follows the current text rather than a stored value.
            Return DalvirixGlobals.Current.Units.ConvertFlowForInternal(ParseTextBox(txtUserGPM), ValveApplicationMode.Water)
        End Get
        Set(value As Double)
            ' Writes the value without any unit conversion, formatted with two decimals in the
            ' current culture, e.g. 7.5 becomes "7.50".
            txtUserGPM.Text = value.ToString("F2")

        End Set
    End Property

    Private Property HoseAdjustment As Integer
        Get
            Return mvarHoseAdjustment
        End Get
        Set(ByVal value As Integer)
            mvarHoseAdjustment = value
        End Set
    End Property

#End Region


End Class
