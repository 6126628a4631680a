''' <summary>
''' Holds the inputs and results of a damper actuator selection as plain get/set values, with no
''' calculation or validation of its own. Most values are paired with a fixed label string that a
''' matching ...Name property exposes. The label fields are set by their initializers. Only
''' DamperAreaName, RequiredForceName and DamperCrankArmLengthName can be changed from outside. No
''' member reads another, so callers can set dimensions, air flow, types and torque values in any
''' order.
''' </summary>
Public Class DamperActuatorParameters

#Region "Members"
    ''' <summary>
    ''' Starts as DamperJackshaft.Configuration.None and keeps that value until a caller assigns
    ''' another.
    ''' </summary>
    Public JackshaftConfiguration As DamperJackshaft.Configuration = DamperJackshaft.Configuration.None
    Private mvarAirFlowCFM As Double
    Private mvarAirFlowCFMName As String = "CFM"
    Private mvarAirFlowFPM As Double
    Private mvarAirFlowFPMName As String = "FPM"
    ''' <summary>
    ''' Stored exactly as given. Nothing here derives it from the dimensions or air flow, so it
    ''' stays 0 until a caller sets CalculatedRequiredTorque.
    ''' </summary>
    Private mvarCalculatedRequiredTorque As Double
    Private mvarCalculatedRequiredTorqueName As String = "Torque"
    ''' <summary>
    ''' Kept independently of width, height and diameter. Changing those does not update the area,
    ''' so a caller that changes one must keep the others consistent.
    ''' </summary>
    Private mvarDamperArea As Double
    Private mvarDamperAreaName As String = "ActuatorDamperArea"
    ''' <summary>
    ''' String fields with no initializer start as Nothing until assigned, so DamperBladeType and
    ''' DamperType read as Nothing on a fresh instance.
    ''' </summary>
    Private mvarDamperBladeType As String
    Private mvarDamperBladeTypeName As String = "BladeType"
    Private mvarDamperDiameter As Double
    Private mvarDamperDiameterName As String = "Diameter"
    Private mvarDamperHeight As Double
    Private mvarDamperHeightName As String = "Height"
    Private mvarDamperType As String
    Private mvarDamperTypeName As String = "DamperType"
    Private mvarDamperWidth As Double
    Private mvarDamperWidthName As String = "Width"
    Private mvarManufacturersTorqueRating As Double
    Private mvarManufacturersTorqueRatingName As String = "MfrTorqueRating"
    ''' <summary>
    ''' Starts at 0. The Quantity setter accepts any Int32, including zero or negative values.
    ''' </summary>
    Private mvarQuantity As Int32
    Private mvarQuantityName As String = "Qty"
    ''' <summary>
    ''' These label auto-properties are public and writable, unlike the private label fields above,
    ''' so a caller can replace the defaults RequiredForce and CrankArmLength.
    ''' </summary>
    Public Property RequiredForceName As String = "RequiredForce"
    Public Property RequiredForce As Double
    Public Property DamperCrankArmLengthName As String = "CrankArmLength"
    Public Property DamperCrankArmLength As Double
    ''' <summary>
    ''' Has no paired label and starts at 0.
    ''' </summary>
    Public Property FpmLevel As Integer

#End Region

#Region "Properties"
    Public Property AirFlowCFM() As Double
        Get
            Return mvarAirFlowCFM
        End Get
        Set(ByVal Value As Double)
            mvarAirFlowCFM = Value
        End Set
    End Property

    Public ReadOnly Property AirFlowCFMName() As String
        Get
            Return mvarAirFlowCFMName
        End Get
    End Property

    Public Property AirFlowFPM() As Double
        Get
            Return mvarAirFlowFPM
        End Get
        Set(ByVal Value As Double)
            mvarAirFlowFPM = Value
        End Set
    End Property

    Public ReadOnly Property AirFlowFPMName() As String
        Get
            Return mvarAirFlowFPMName
        End Get
    End Property

    Public Property CalculatedRequiredTorque() As Double
        Get
            Return mvarCalculatedRequiredTorque
        End Get
        Set(ByVal Value As Double)
            mvarCalculatedRequiredTorque = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the label of CalculatedRequiredTorque, which defaults to Torque, under the name
    ''' CalculatedRequireTorqueName, so callers must use that spelling.
    ''' </summary>
    Public ReadOnly Property CalculatedRequireTorqueName() As String
        Get
            Return mvarCalculatedRequiredTorqueName
        End Get
    End Property

    Public Property DamperArea() As Double
        Get
            Return mvarDamperArea
        End Get
        Set(ByVal Value As Double)
            mvarDamperArea = Value
        End Set
    End Property

    ''' <summary>
    ''' Among the original private label fields, this is the only one with a setter. A caller can
    ''' therefore replace the default ActuatorDamperArea, while the other ...Name properties in
    ''' these regions are read-only.
    ''' </summary>
    Public Property DamperAreaName() As String
        Get
            Return mvarDamperAreaName
        End Get
        Set(value As String)
            mvarDamperAreaName = value
        End Set
    End Property

    Public Property DamperBladeType() As String
        Get
            Return mvarDamperBladeType
        End Get
        Set(ByVal Value As String)
            mvarDamperBladeType = Value
        End Set
    End Property

    Public ReadOnly Property DamperBladeTypeName() As String
        Get
            Return mvarDamperBladeTypeName
        End Get
    End Property

    Public Property DamperDiameter() As Double
        Get
            Return mvarDamperDiameter
        End Get
        Set(ByVal Value As Double)
            mvarDamperDiameter = Value
        End Set
    End Property

    Public ReadOnly Property DamperDiameterName() As String
        Get
            Return mvarDamperDiameterName
        End Get
    End Property

    Public Property DamperHeight() As Double
        Get
            Return mvarDamperHeight
        End Get
        Set(ByVal Value As Double)
            mvarDamperHeight = Value
        End Set
    End Property

    Public ReadOnly Property DamperHeightName() As String
        Get
            Return mvarDamperHeightName
        End Get
    End Property

    Public Property DamperType() As String
        Get
            Return mvarDamperType
        End Get
        Set(ByVal Value As String)
            mvarDamperType = Value
        End Set
    End Property

    Public ReadOnly Property DamperTypeName() As String
        Get
            Return mvarDamperTypeName
        End Get
    End Property

    Public Property DamperWidth() As Double
        Get
            Return mvarDamperWidth
        End Get
        Set(ByVal Value As Double)
            mvarDamperWidth = Value
        End Set
    End Property

    Public ReadOnly Property DamperWidthName() As String
        Get
            Return mvarDamperWidthName
        End Get
    End Property

    Public Property ManufacturersTorqueRating() As Double
        Get
            Return mvarManufacturersTorqueRating
        End Get
        Set(ByVal Value As Double)
            mvarManufacturersTorqueRating = Value
        End Set
    End Property

    Public ReadOnly Property ManufacturersTorqueRatingName() As String
        Get
            Return mvarManufacturersTorqueRatingName
        End Get
    End Property


#End Region

#Region "Quantity Property"
    ''' <summary>
    ''' Performs no range check. The value is stored and returned unchanged.
    ''' </summary>
    Public Property Quantity() As Int32
        Get
            Return mvarQuantity
        End Get
        Set(ByVal value As Int32)
            mvarQuantity = value
        End Set
    End Property

    Public ReadOnly Property QuantityName() As String
        Get
            Return mvarQuantityName
        End Get
    End Property

#End Region

End Class
