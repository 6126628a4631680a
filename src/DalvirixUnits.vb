' Converts engineering quantities between the internal units used for calculation and the units
' shown to the user, and loads, switches and stores the user's unit choices. DalvirixUnits owns
' one converter object per quantity. Each converter holds an InternalUnit and a DisplayUnit and
' multiplies by a factor from its GetConversionFactor, which stores one forward factor and derives
' the reverse as its reciprocal. LoadUnitsForWin or LoadUnitsForWeb must run first: both enum
' fields start at Unknown, and a pair where only one side is Unknown gives a factor of 0, so every
' converted value would be 0. SetAmUnitType switches all display units together, and the Save
' methods write single choices to the INI file or the web account.
Imports Aldenor.Dalvirix.DalvirixGlobals

'''---------------------------------------------------------------------------------------------------
''' <summary>   All units supported by Dalvirix SelectPro. </summary>
'''---------------------------------------------------------------------------------------------------

Public Class DalvirixUnits

    Public FlowWater As New FlowWaterUnits
    Public FlowSteam As New FlowSteamUnits
    Public Pressure As New PressureUnits
    Public FlowCoefficient As New FlowCoefficientUnits
    Public Velocity As New VelocityUnits
    ''' <summary>
    ''' Set only by LoadUnitsForWin from the INI file; the web load path leaves it unchanged.
    ''' </summary>
    Public KvsSameAsFlowUnits As Boolean
    Public Size As New SizeUnits
    Public Area As New AreaUnits
    Public FlowAir As New FlowAirUnits
    Public VelocityAir As New VelocityAirUnits
    Public Torque As New TorqueUnits
    Public Force As New ForceUnits

    Public Function ConvertPressureForInternal(dblPressure As Double) As Double
        Return Pressure.ConvertDisplayToInternal(dblPressure)
    End Function

    Public Function ConvertPressureForDisplay(dblPressure As Double) As Double
        Return Pressure.ConvertInternalToDisplay(dblPressure)
    End Function

    ''' <summary>
    ''' Steam uses the steam converter; every other application mode, in any region, goes through
    ''' the water converter.
    ''' </summary>
    Public Function ConvertFlowForInternal(dblFlow As Double, intApplication As ValveApplicationMode) As Double
        If intApplication = ValveApplicationMode.Steam Then
            Return FlowSteam.ConvertDisplayToInternal(dblFlow)
        ElseIf intApplication = ValveApplicationMode.PressureIndependent AndAlso DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
            Return FlowWater.ConvertDisplayToInternal(dblFlow)
        Else
            Return FlowWater.ConvertDisplayToInternal(dblFlow)
        End If
    End Function

    ''' <summary>
    ''' Mirrors ConvertFlowForInternal in the opposite direction and chooses the converter the same
    ''' way.
    ''' </summary>
    Public Function ConvertFlowForDisplay(dblFlow As Double, intApplication As ValveApplicationMode) As Double
        If intApplication = ValveApplicationMode.Steam Then
            Return FlowSteam.ConvertInternalToDisplay(dblFlow)
        ElseIf intApplication = ValveApplicationMode.PressureIndependent AndAlso DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
            Return FlowWater.ConvertInternalToDisplay(dblFlow)
        Else
            Return FlowWater.ConvertInternalToDisplay(dblFlow)
        End If
    End Function

    Public Function ConvertFlowCoefficientForInternal(dblFlow As Double) As Double
        Return FlowCoefficient.ConvertDisplayToInternal(dblFlow)
    End Function

    Public Function ConvertFlowCoefficientForDisplay(dblFlow As Double) As Double
        Return FlowCoefficient.ConvertInternalToDisplay(dblFlow)
    End Function

    ''' <summary>
    ''' Water flow is scaled straight from the display unit to m3h, whatever the internal unit is.
    ''' Steam flow is returned in the steam internal unit instead.
    ''' </summary>
    Public Function ConvertFlowToM3h(dblFlow As Double, intApplication As ValveApplicationMode) As Double
        If intApplication = ValveApplicationMode.Steam Then
            Return FlowSteam.ConvertDisplayToInternal(dblFlow)
        End If
        Return dblFlow * FlowWater.GetConversionFactor(FlowWater.DisplayUnit, FlowWaterUnits.Units.m3h)
    End Function

    ''' <summary>
    ''' Scales from the display unit straight to Kvs, bypassing the internal unit.
    ''' </summary>
    Public Function ConvertFlowCoefficientToKv(dblFlow As Double) As Double
        Return dblFlow * FlowCoefficient.GetConversionFactor(FlowCoefficient.DisplayUnit, FlowCoefficientUnits.Units.Kvs)
    End Function

    Public Function ConvertVelocityForDisplay(dblVelocity As Double) As Double
        Return Velocity.ConvertInternalToDisplay(dblVelocity)
    End Function

    Public Function ConvertSizeForInternal(dblSize As Double) As Double
        Return Size.ConvertDisplayToInternal(dblSize)
    End Function

    Public Function ConvertSizeForDisplay(dblSize As Double) As Double
        Return Size.ConvertInternalToDisplay(dblSize)
    End Function

    Public Function ConvertAreaForInternal(dblArea As Double) As Double
        Return Area.ConvertDisplayToInternal(dblArea)
    End Function

    Public Function ConvertAreaForDisplay(dblArea As Double) As Double
        Return Area.ConvertInternalToDisplay(dblArea)
    End Function

    Public Function ConvertFlowAirForInternal(dblFlowAir As Double) As Double
        Return FlowAir.ConvertDisplayToInternal(dblFlowAir)
    End Function

    ''' <summary>
    ''' Example: in AP with metric display, the internal unit is CFM and the display unit l/s, so
    ''' 100 is shown as 47.19474.
    ''' </summary>
    Public Function ConvertFlowAirForDisplay(dblFlowAir As Double) As Double
        Return FlowAir.ConvertInternalToDisplay(dblFlowAir)
    End Function

    Public Function ConvertFlowSteamForInternal(dblFlowSteam As Double) As Double
        Return FlowSteam.ConvertDisplayToInternal(dblFlowSteam)
    End Function

    Public Function ConvertFlowSteamForDisplay(dblFlowSteam As Double) As Double
        Return FlowSteam.ConvertInternalToDisplay(dblFlowSteam)
    End Function

    Public Function ConvertVelocityAirForInternal(dblVelocityAir As Double) As Double
        Return VelocityAir.ConvertDisplayToInternal(dblVelocityAir)
    End Function

    ''' <summary>
    ''' Example: in AP with metric display, internal FPM becomes m/s, so 100 is shown as 0.508.
    ''' </summary>
    Public Function ConvertVelocityAirForDisplay(dblVelocityAir As Double) As Double
        Return VelocityAir.ConvertInternalToDisplay(dblVelocityAir)
    End Function

    Public Function ConvertTorqueForInternal(dblTorque As Double) As Double
        Return Torque.ConvertDisplayToInternal(dblTorque)
    End Function

    Public Function ConvertTorqueForDisplay(dblTorque As Double) As Double
        ' Example: in AP with metric display, internal in-lbs becomes Nm, so 100 is shown as
        ' 11.29848.
        Return Torque.ConvertInternalToDisplay(dblTorque)
    End Function

    Public Function ConvertForceForInternal(dblForce As Double) As Double
        Return Force.ConvertDisplayToInternal(dblForce)
    End Function

    Public Function ConvertForceForDisplay(dblForce As Double) As Double
        ' Example: in AP with metric display, internal lbf becomes N, so 100 is shown as 444.8222.
        Return Force.ConvertInternalToDisplay(dblForce)
    End Function


    '''---------------------------------------------------------------------------------------------------
    ''' <summary>   Load units from the ini file or WebUser database. </summary>
    '''---------------------------------------------------------------------------------------------------
    Public Const FLOW_UNIT_FIELD As String = "FlowUnits"
    Public Const KVS_SAME_AS_FLOW As String = "KvsSameAsFlow"
    Public Const PRESSURE_UNIT_FIELD As String = "PressureUnits"

    ''' <summary>
    ''' Reads the flow and pressure unit names from the INI Locale section, with Unknown passed as
    ''' the parse fallback. A missing or unrecognised entry therefore makes LoadUnits display the
    ''' region's internal unit.
    ''' </summary>
    Public Sub LoadUnitsForWin(globals As DalvirixGlobals)
        Dim strFlowUnitString As String = globals.IniFile.ReadEntry("Locale", FLOW_UNIT_FIELD, "")
        Dim intFlowUnitInt As FlowWaterUnits.Units = SwEnum.Parse(Of FlowWaterUnits.Units)(strFlowUnitString, FlowWaterUnits.Units.Unknown)
        Dim strPressureUString As String = globals.IniFile.ReadEntry("Locale", PRESSURE_UNIT_FIELD, "")
        Dim intPressureUnitInt As PressureUnits.Units = SwEnum.Parse(Of PressureUnits.Units)(strPressureUString, PressureUnits.Units.Unknown)
        LoadUnits(intFlowUnitInt, intPressureUnitInt, globals.Region)
        ' Read after LoadUnits, with False passed as the default when the INI holds no entry.
        KvsSameAsFlowUnits = globals.IniFile.ReadBoolean("Locale", DalvirixUnits.KVS_SAME_AS_FLOW, False)

        ' In AP the metric switch runs after LoadUnits, so it replaces the flow and pressure
        ' display units just loaded with l/s and kPa.
        If globals.Region = DalvirixRegion.AP Then
            ' Set here as well because SetAmUnitType only updates DalvirixGlobals.Current,
            ' which may be Nothing or a different object from this argument.
            globals.AmUnitType = DalvirixAmUnitType.Metric
            SetAmUnitType(DalvirixAmUnitType.Metric, DalvirixRegion.AP)
        End If
        ' The flow unit texts and the selector's conversions read FlowUnitsx, so it follows the loaded unit.
        globals.FlowUnitsx = CType(FlowWater.DisplayUnit, DalvirixFlowUnit)

    End Sub

    ''' <summary>
    ''' Parses flow and pressure the same way as the Windows path, but from the customer information
    ''' fields. It does not read KvsSameAsFlow, does not switch AP to metric, and leaves FlowUnitsx
    ''' untouched.
    ''' </summary>
    Public Sub LoadUnitsForWeb(globals As DalvirixGlobals)
        Dim intFlowUnitInt As FlowWaterUnits.Units = SwEnum.Parse(Of FlowWaterUnits.Units)(globals.CustomerInformationField(DalvirixUnits.FLOW_UNIT_FIELD), FlowWaterUnits.Units.Unknown)
        Dim intPressureUnitInt As PressureUnits.Units = SwEnum.Parse(Of PressureUnits.Units)(globals.CustomerInformationField(DalvirixUnits.PRESSURE_UNIT_FIELD), PressureUnits.Units.Unknown)
        LoadUnits(intFlowUnitInt, intPressureUnitInt, globals.Region)
    End Sub

    ''' <summary>
    ''' Only EU and AP set internal units; any other region leaves them as they were.
    ''' </summary>
    Private Sub LoadUnits(intFlowUnits As FlowWaterUnits.Units, intPressureUnits As PressureUnits.Units, intRegion As DalvirixRegion)
        Select Case intRegion
            ' EU fixes internal units only for water flow, steam flow, pressure and flow
            ' coefficient, and also pins the steam display to Kghr and the coefficient display to
            ' Kvs. The other converters keep their previous units.
            Case DalvirixRegion.EU
                FlowWater.InternalUnit = FlowWaterUnits.Units.m3h
                FlowSteam.InternalUnit = FlowSteamUnits.Units.Kghr
                FlowSteam.DisplayUnit = FlowSteamUnits.Units.Kghr
                Pressure.InternalUnit = PressureUnits.Units.kPa
                FlowCoefficient.InternalUnit = FlowCoefficientUnits.Units.Kvs
                FlowCoefficient.DisplayUnit = FlowCoefficientUnits.Units.Kvs
            ' AP sets an internal unit for every quantity, but no display unit apart from the flow
            ' and pressure handled below.
            Case DalvirixRegion.AP
                FlowWater.InternalUnit = FlowWaterUnits.Units.GPM
                FlowSteam.InternalUnit = FlowSteamUnits.Units.lbshr
                Pressure.InternalUnit = PressureUnits.Units.psi
                FlowCoefficient.InternalUnit = FlowCoefficientUnits.Units.Cv
                Velocity.InternalUnit = VelocityUnits.Units.fps
                Size.InternalUnit = SizeUnits.Units.[in]
                Area.InternalUnit = AreaUnits.Units.ft2
                FlowAir.InternalUnit = FlowAirUnits.Units.CFM
                VelocityAir.InternalUnit = VelocityAirUnits.Units.FPM
                Torque.InternalUnit = TorqueUnits.Units.inlbs
                Force.InternalUnit = ForceUnits.Units.lbf
        End Select

        ' Unknown means no stored choice, so the display unit equals the internal unit and the
        ' factor is 1. Example: EU with no stored flow unit displays m3h.
        If intFlowUnits = FlowWaterUnits.Units.Unknown Then
            FlowWater.DisplayUnit = FlowWater.InternalUnit
        Else
            FlowWater.DisplayUnit = intFlowUnits
        End If

        If intPressureUnits = PressureUnits.Units.Unknown Then
            Pressure.DisplayUnit = Pressure.InternalUnit
        Else
            Pressure.DisplayUnit = intPressureUnits
        End If
    End Sub

    ''' <summary>
    ''' Key under which SetAmUnitType stores the enum name, either in the INI Locale section or in
    ''' the web account.
    ''' </summary>
    Public Const AM_UNIT_FIELD As String = "AmUnitType"
    ''' <summary>
    ''' Sets every display unit at once. For metric, pressure is kPa in AP and Pa elsewhere. The
    ''' choice is also persisted to the INI file or the web account, but only when
    ''' DalvirixGlobals.Current exists.
    ''' </summary>
    Public Sub SetAmUnitType(intAmUnitType As DalvirixAmUnitType, intRegion As DalvirixRegion)
        If intAmUnitType = DalvirixAmUnitType.Imperial Then
            FlowWater.DisplayUnit = FlowWaterUnits.Units.GPM
            FlowSteam.DisplayUnit = FlowSteamUnits.Units.lbshr
            Pressure.DisplayUnit = PressureUnits.Units.psi
            FlowCoefficient.DisplayUnit = FlowCoefficientUnits.Units.Cv
            Velocity.DisplayUnit = VelocityUnits.Units.fps
            Size.DisplayUnit = SizeUnits.Units.[in]
            Area.DisplayUnit = AreaUnits.Units.ft2
            FlowAir.DisplayUnit = FlowAirUnits.Units.CFM
            VelocityAir.DisplayUnit = VelocityAirUnits.Units.FPM
            Torque.DisplayUnit = TorqueUnits.Units.inlbs
            Force.DisplayUnit = ForceUnits.Units.lbf
        Else
            ' Metric water flow is shown in l/s rather than the EU internal m3h, so EU water flow
            ' is scaled for display.
            FlowWater.DisplayUnit = FlowWaterUnits.Units.ls
            FlowSteam.DisplayUnit = FlowSteamUnits.Units.Kghr
            If intRegion = DalvirixRegion.AP Then
                Pressure.DisplayUnit = PressureUnits.Units.kPa
            Else
                Pressure.DisplayUnit = PressureUnits.Units.Pa
            End If
            FlowCoefficient.DisplayUnit = FlowCoefficientUnits.Units.Kvs
            Velocity.DisplayUnit = VelocityUnits.Units.ms
            Size.DisplayUnit = SizeUnits.Units.mm
            Area.DisplayUnit = AreaUnits.Units.m2
            FlowAir.DisplayUnit = FlowAirUnits.Units.ls
            VelocityAir.DisplayUnit = VelocityAirUnits.Units.ms
            Torque.DisplayUnit = TorqueUnits.Units.Nm
            Force.DisplayUnit = ForceUnits.Units.N
        End If
        If Not DalvirixGlobals.Current Is Nothing Then
            DalvirixGlobals.Current.AmUnitType = intAmUnitType
            ' The Windows locale writes to the INI Locale section; every other locale writes to
            ' the web account field.
            If DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows Then
                DalvirixGlobals.Current.IniFile.WriteEntry("Locale", AM_UNIT_FIELD, intAmUnitType.ToString)
            Else
                DalvirixGlobals.Current.SetWebUserAccountDatabaseField(AM_UNIT_FIELD, intAmUnitType.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only persists the choice; FlowWater.DisplayUnit is not changed here. DalvirixGlobals.Current
    ''' must exist, because it is read without a check.
    ''' </summary>
    Public Sub SaveFlowUnits(intUnits As FlowWaterUnits.Units)
        If DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows Then
            DalvirixGlobals.Current.IniFile.WriteEntry("Locale", FLOW_UNIT_FIELD, intUnits.ToString)
            ' Only the Windows path updates FlowUnitsx; the web path leaves it as it was.
            DalvirixGlobals.Current.FlowUnitsx = intUnits
        Else
            DalvirixGlobals.Current.SetWebUserAccountDatabaseField(FLOW_UNIT_FIELD, intUnits.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Writes to the INI file whatever the locale and stores the given text unchanged;
    ''' LoadUnitsForWin reads it back with ReadBoolean.
    ''' </summary>
    Public Sub SaveKvsUnits(strKvsSameAsFlow As String)
        DalvirixGlobals.Current.IniFile.WriteEntry("Locale", KVS_SAME_AS_FLOW, strKvsSameAsFlow)
    End Sub

    ''' <summary>
    ''' Only persists the choice; Pressure.DisplayUnit is not changed here, and
    ''' DalvirixGlobals.Current must exist.
    ''' </summary>
    Public Sub SavePressureUnits(intUnits As PressureUnits.Units)
        If DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows Then
            DalvirixGlobals.Current.IniFile.WriteEntry("Locale", PRESSURE_UNIT_FIELD, intUnits.ToString)
        Else
            DalvirixGlobals.Current.SetWebUserAccountDatabaseField(PRESSURE_UNIT_FIELD, intUnits.ToString)
        End If
    End Sub
End Class

''' <summary>
''' Air flow converter between CFM and l/s, following the same pattern as the other converter
''' classes.
''' </summary>
Public Class FlowAirUnits

    Public Enum Units
        Unknown = 0
        CFM = 1
        ls = 2
    End Enum

    Public InternalUnit As Units
    Public DisplayUnit As Units

    ''' <summary>
    ''' Any display unit other than ls, Unknown included, is labelled CFM.
    ''' </summary>
    Public Function GetDisplayUnits() As String
        If DisplayUnit = Units.ls Then
            Return "l/s"
        Else
            Return "CFM"
        End If
    End Function

    ''' <summary>
    ''' Multiplies by the display-to-internal factor; if exactly one of the two units is Unknown,
    ''' the factor and the result are 0.
    ''' </summary>
    Public Function ConvertDisplayToInternal(dblVal As Double) As Double
        Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(dblVal As Double) As Double
        Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
    End Function

    ''' <summary>
    ''' Only the CFM to l/s factor is stored; the reverse direction uses its reciprocal.
    ''' Example: 10 CFM gives 4.719474 l/s, and 1 l/s gives about 2.1189 CFM. A pair with
    ''' Unknown, such as Unknown against CFM, gives 0.
    ''' </summary>
    Public Function GetConversionFactor(intFromUnit As Units, intToUnit As Units) As Double
        Const ftm_ls_FACTOR As Double = 0.4719474
        If intFromUnit = intToUnit Then
            Return 1
        End If
        If intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 0
        End If
        Select Case intFromUnit
            Case Units.CFM
                Select Case intToUnit
                    Case Units.ls
                        Return ftm_ls_FACTOR
                End Select
        End Select
        ' The recursion stops after one level, because the swapped pair is CFM to ls, which the
        ' Select returns directly; with only two real units, no other pair reaches this line.
        Return 1 / GetConversionFactor(intToUnit, intFromUnit)
    End Function

End Class

''' <summary>
''' Force converter between pound-force and newtons.
''' </summary>
Public Class ForceUnits

    Public Enum Units
        Unknown = 0
        lbf = 1
        N = 2
    End Enum

    Public InternalUnit As Units
    Public DisplayUnit As Units

    ''' <summary>
    ''' Returns the enum name as the label: lbf, N or Unknown.
    ''' </summary>
    Public Function GetDisplayUnits() As String
        Return DisplayUnit.ToString
    End Function

    Public Function ConvertDisplayToInternal(dblVal As Double) As Double
        Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(dblVal As Double) As Double
        Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
    End Function

    ''' <summary>
    ''' Only lbf to N is stored. Example: 10 lbf gives 44.48222 N, and 1 N gives 1 / 4.448222, about
    ''' 0.2248 lbf. Equal units give 1, and any pair with Unknown gives 0.
    ''' </summary>
    Public Function GetConversionFactor(intFromUnit As Units, intToUnit As Units) As Double
        Const lb_N_FACTOR As Double = 4.448222
        If intFromUnit = intToUnit Then
            Return 1
        End If
        If intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 0
        End If
        Select Case intFromUnit
            Case Units.lbf
                Select Case intToUnit
                    Case Units.N
                        Return lb_N_FACTOR
                End Select
        End Select
        ' The swapped pair here is always lbf to N, which returns the constant, so the recursion
        ' is one level deep.
        Return 1 / GetConversionFactor(intToUnit, intFromUnit)
    End Function

End Class

''' <summary>
''' Torque converter between inch-pounds and newton-metres.
''' </summary>
Public Class TorqueUnits

    Public Enum Units
        Unknown = 0
        inlbs = 1
        Nm = 2
    End Enum

    Public InternalUnit As Units
    Public DisplayUnit As Units

    ''' <summary>
    ''' The Nm label comes from the translation table; every other unit, Unknown included, shows as
    ''' in-lbs.
    ''' </summary>
    Public Function GetDisplayUnits() As String
        If DisplayUnit = Units.Nm Then
            Return DalvirixTextTranslations.GetText("lblTorqueUnitsNm")
        Else
            Return "in-lbs"
        End If
    End Function

    Public Function ConvertDisplayToInternal(dblVal As Double) As Double
        Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(dblVal As Double) As Double
        Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
    End Function

    ''' <summary>
    ''' Only in-lbs to Nm is stored. Example: 50 in-lbs gives 5.64924 Nm, and 1 Nm gives about
    ''' 8.8507 in-lbs. Equal units give 1, and any pair with Unknown gives 0.
    ''' </summary>
    Public Function GetConversionFactor(intFromUnit As Units, intToUnit As Units) As Double
        Const inlbs_Nm_FACTOR As Double = 0.1129848
        If intFromUnit = intToUnit Then
            Return 1
        End If
        If intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 0
        End If
        Select Case intFromUnit
            Case Units.inlbs
                Select Case intToUnit
                    Case Units.Nm
                        Return inlbs_Nm_FACTOR
                End Select
        End Select
        Return 1 / GetConversionFactor(intToUnit, intFromUnit)
    End Function

End Class

''' <summary>
''' Air velocity converter between feet per minute and metres per second.
''' </summary>
Public Class VelocityAirUnits

    Public Enum Units
        Unknown = 0
        FPM = 1
        ms = 2
    End Enum

    Public InternalUnit As Units
    Public DisplayUnit As Units

    ''' <summary>
    ''' Any display unit other than ms, Unknown included, is labelled FPM.
    ''' </summary>
    Public Function GetDisplayUnits() As String
        If DisplayUnit = Units.ms Then
            Return "m/s"
        Else
            Return "FPM"
        End If
    End Function

    Public Function ConvertDisplayToInternal(dblVal As Double) As Double
        Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(dblVal As Double) As Double
        Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
    End Function

    ''' <summary>
    ''' ms_FPM_FACTOR is returned for the FPM to ms direction. Example: 200 FPM gives 1.016 m/s, and
    ''' 1 m/s gives 1 / 0.00508, about 196.85 FPM. Equal units give 1, and any pair with Unknown
    ''' gives 0.
    ''' </summary>
    Public Function GetConversionFactor(intFromUnit As Units, intToUnit As Units) As Double
        Const ms_FPM_FACTOR As Double = 0.00508
        If intFromUnit = intToUnit Then
            Return 1
        End If
        If intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 0
        End If
        Select Case intFromUnit
            Case Units.FPM
                Select Case intToUnit
                    Case Units.ms
                        Return ms_FPM_FACTOR
                End Select
        End Select
        Return 1 / GetConversionFactor(intToUnit, intFromUnit)
    End Function

End Class
