' Wraps one DataRow of a schedule DataTable, a priced quote line, and fills it from valve,
' actuator, damper, retrofit, piping, sensor or quick-quote part rows. The table's name doubles as
' the schedule kind and the application mode, and the mode picks the price multiplier. A typical
' path starts with an Initialize method, which copies same-named columns from the source row,
' stores the source rows and writes application fields through AddAppField. ConfigureNewRow then
' assigns the id, position, quantity, accessory flag, program code and part number, and
' UpdatePrices derives list, net and extended prices. Accessory lines are extra rows in the same
' table, linked by ParentAssembly equal to the parent's AssemblyId and numbered "N.1", "N.2" under
' the parent's position "N". Setup codes, program codes, assembly numbers and accessories are
' queried through the global connection, and the EU and AP regions skip some of these steps.
Imports Aldenor.Utility
Imports Aldenor.Data
Imports System.Data.SqlClient
Imports Aldenor.Dalvirix.Data
Imports Aldenor.Types
Imports System.Collections.Generic

''' <summary>
''' Holds no state beyond the wrapped DataRow, so any number of ScheduleRow instances over the same
''' DataRow see the same values; that is how child lines are built here, through short-lived
''' wrappers around NewRow rows.
''' </summary>
Public Class ScheduleRow

    ''' <summary>
    ''' The only live state: every property reads and writes straight through this row, and Delete
    ''' sets it to Nothing.
    ''' </summary>
    Private mvarRow As DataRow
    Private mvarScheduleTable As ScheduleTableName

#Region "Properties"

#Region "Datatable Columns"

    ''' <summary>
    ''' Gets or sets the unique identifier for this row.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AssemblyId() As Guid
        Get
            ' Children point at this value through ParentAssembly, and every accessory select
            ' filters on its string form. It is assigned a new Guid when a line is created
            ' (ConfigureNewRow and the piping, linkage and sensor paths) and kept by the Update
            ' methods, so re-added children attach to the same parent.
            Return SwDataRow.GetGuidValue(Row, "AssemblyId")
        End Get
        Set(ByVal value As Guid)
            Row("AssemblyId") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether or not this is an accessory row.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsAccessory() As Boolean
        Get
            Return SwDataRow.GetBooleanValue(Row, "IsAccessory")
        End Get
        Set(ByVal value As Boolean)
            ' ConfigureNewRow and the other position counters count only rows with IsAccessory
            ' False. This flag therefore decides whether a row takes a top-level number like "4"
            ' or is treated as a child.
            Row("IsAccessory") = value
        End Set
    End Property

    Public Property RequiredAccessory() As Boolean
        Get
            ' UpdateAccessoriesList skips rows flagged here when it prunes. Required children
            ' (jackshaft, linkage and piping components) go only when every child of the parent is
            ' removed, as RemoveAllAccessories and RemoveAccessories() do.
            Return SwDataRow.GetBooleanValue(Row, "RequiredAccessory")
        End Get
        Set(ByVal value As Boolean)
            Row("RequiredAccessory") = value
        End Set
    End Property

    Public Property DisableEditQty() As Boolean
        Get
            ' In this class the flag is set only on piping package child rows; everything else
            ' here only reads it.
            Return SwDataRow.GetBooleanValue(Row, "DisableEditQty")
        End Get
        Set(ByVal value As Boolean)
            Row("DisableEditQty") = value
        End Set
    End Property

    Public ReadOnly Property IsValveArchived() As Boolean
        Get
            ' Read from the stored ValveRow, not from this row's copied columns, so it reflects
            ' the source part row captured at initialization.
            Return SwDataRow.GetBooleanValue(ValveRow, "IsValveArchived")
        End Get
    End Property

    Public ReadOnly Property IsActuatorArchived() As Boolean
        Get
            Dim dtmObsoleteDate As DateTime

            ' The obsolete date comes from the stored ActuatorRow. An empty date means the
            ' actuator never becomes archived. Otherwise it counts as archived from that moment
            ' on: yesterday's date gives True and next month's gives False.
            dtmObsoleteDate = SwDataRow.GetDateValue(ActuatorRow, "ActuatorObsoleteDate")

            If SwDate.IsEmptyDate(dtmObsoleteDate) Then
                'No Obsolete date
                Return False
            Else
                Return (dtmObsoleteDate <= DateTime.Now)
            End If

        End Get
    End Property

    Public ReadOnly Property IsLaOnlyPart() As Boolean
        Get
            ' True when either stored source row is flagged LAOnly. UpdateAssemblyPartNumber uses
            ' this to choose the single-part numbering instead of an assembly lookup.
            Return (IsLaActuatorPart OrElse IsLaValvePart)
        End Get
    End Property

    Public ReadOnly Property IsLaValvePart() As Boolean
        Get
            Dim blnLAOnly As Boolean

            ' Lines with no stored valve row (damper, retrofit, LA actuator or quick-quote lines)
            ' answer False here instead of reading a missing row.
            If ValveRow Is Nothing Then
                Return False
            End If

            blnLAOnly = SwDataRow.GetBooleanValue(ValveRow, "LAOnly")

            Return blnLAOnly

        End Get
    End Property

    Public ReadOnly Property IsLaActuatorPart() As Boolean
        Get
            Dim blnLAOnly As Boolean

            ' Lines with no stored actuator row, such as LA valve lines, answer False here.
            If ActuatorRow Is Nothing Then
                Return False
            End If

            blnLAOnly = SwDataRow.GetBooleanValue(ActuatorRow, "LAOnly")

            Return blnLAOnly

        End Get
    End Property

    ''' <summary>
    ''' Gets or sets the unique identifier for the parent row.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ParentAssembly() As String
        Get
            ' Read as a Guid and returned as text, so callers can place it straight into Select
            ' filters such as the one in GetParentRow. The code in this class writes a parent's
            ' AssemblyId into the column directly rather than through this setter.
            Return SwDataRow.GetGuidValue(Row, "ParentAssembly").ToString()
        End Get
        Set(ByVal value As String)
            Row("ParentAssembly") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the position (line number) of this row.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Pos() As String
        Get
            Return SwDataRow.GetStringValue(Row, "Pos")
        End Get
        Set(ByVal value As String)

            Dim arrPos As String()
            Dim dblPosNumeric As Double

            ' Pos is stored as text, and PosNumeric is derived from it so rows sort by number
            ' rather than by string. "3" gives 300, "3.2" gives 302 and "3.10" gives 310, so 3.2
            ' sorts before 3.10, and children 1 to 99 fall between their parent (300) and the next
            ' line (400).
            Row("Pos") = value

            ' Only the first two dot-separated parts are used. A non-numeric part makes CInt or
            ' CDbl throw after Pos has already been written.
            arrPos = value.Split(CChar("."))

            dblPosNumeric = (CInt(arrPos(0)) * 100)
            If arrPos.Length > 1 Then
                dblPosNumeric += CDbl(arrPos(1))
            End If
            PosNumeric = dblPosNumeric

        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the numeric position (line number) of this row (for sorting).
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PosNumeric() As Double
        Get
            ' Sort key that the Pos setter keeps in step. RenumberAccessories sorts children on
            ' it, so writing it directly can change the order in which they are renumbered.
            Return SwDataRow.GetDoubleValue(Row, "PosNumeric")
        End Get
        Set(ByVal value As Double)
            Row("PosNumeric") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the location (stored in datatable).
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Location() As String
        Get
            Return SwDataRow.GetStringValue(Row, "Location")
        End Get
        Set(ByVal value As String)
            Row("Location") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a string containing a ; delimited list of tags.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Tag() As String
        Get
            Return SwDataRow.GetStringValue(Row, "Tag")
        End Get
        Set(value As String)
            ' SetTag is the path that also keeps NumTags and prices in step; a direct write here
            ' changes neither.
            Row("Tag") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the number of tags on the list (for pricing).
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NumTags() As Integer
        Get
            ' UpdatePrices tests only whether this is above zero, so one tag or ten adds the same
            ' flat surcharge.
            Return SwDataRow.GetIntegerValue(Row, "NumTags")
        End Get
        Set(ByVal value As Integer)
            Row("NumTags") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the datarow manufacturer part number.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RowMfgPartNumber() As String
        Get
            ' The part number shown on the line. For children it is the accessory number that
            ' UpdateAccessoriesList and RemoveAccessories match on. For top-level lines the Update
            ' part-number methods rebuild it from codes and queries.
            Return SwDataRow.GetStringValue(Row, "RowMfgPartNumber")
        End Get
        Set(ByVal value As String)
            Row("RowMfgPartNumber") = value
        End Set
    End Property

    Public Property AssemblyDatasheet() As String
        Get
            Return SwDataRow.GetStringValue(Row, "AssemblyDatasheet")
        End Get
        Set(ByVal value As String)
            Row("AssemblyDatasheet") = value
        End Set
    End Property

    Public Property PipeSize() As String
        Get
            Return SwDataRow.GetStringValue(Row, "PipeSize")
        End Get
        Set(ByVal value As String)
            Row("PipeSize") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Program Code.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PCode As String
        Get
            ' Holds an actual program code, the selection placeholder when several codes match, or
            ' empty when none do. Both part-number builders treat the placeholder as "not yet
            ' chosen".
            Return SwDataRow.GetStringValue(Row, "PCode")
        End Get
        Set(value As String)
            Row("PCode") = value
        End Set
    End Property

    Public Property PCodeDescription As String
        Get
            Return SwDataRow.GetStringValue(Row, "PCodeDescription")
        End Get
        Set(ByVal value As String)
            Row("PCodeDescription") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Program Code price.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PCodePrice As Double
        Get
            ' Added on top of BaseListPrice by UpdatePrices before the tag surcharge.
            Return SwDataRow.GetDoubleValue(Row, "PCodePrice")
        End Get
        Set(value As Double)
            Row("PCodePrice") = value
        End Set
    End Property

    ''' <summary>
    ''' Set or sets the Setup Code assigned to this row.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SetupCode() As String
        Get
            ' Written by LoadSetupCode and SetSetupCode. While it holds the selection placeholder,
            ' UpdateValveAssemblyPartNumber shows the configure text instead of looking up an
            ' assembly number.
            Return SwDataRow.GetStringValue(Row, "SetupCode")
        End Get
    End Property

    ''' <summary>
    ''' Gets the Cv rating of the valve.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ValveCvRating() As Double
        Get
            Return SwDataRow.GetDoubleValue(Row, "ValveCvRating")
        End Get
    End Property

    Public ReadOnly Property ValveMfgPartNumber() As String
        Get
            ' Read from this row's own column, which the initializers fill from the valve row. The
            ' setup code, program code and accessory queries all key on it.
            Return SwDataRow.GetStringValue(Row, "ValveMfgPartNumber")
        End Get
    End Property

    Public ReadOnly Property ActuatorMfgPartNumber() As String
        Get
            ' Like the valve number, this is the row's copied column; the damper, retrofit and
            ' quick-quote paths also write it explicitly from the source row's MfgPartNumber or
            ' PartNumber.
            Return SwDataRow.GetStringValue(Row, "ActuatorMfgPartNumber")
        End Get
    End Property

    Public ReadOnly Property ActuatorProductLine() As String
        Get
            ' Unlike the part numbers above, this is read from the stored ActuatorRow rather than
            ' from this row's columns.
            Return SwDataRow.GetStringValue(ActuatorRow, "ActuatorProductLine")
        End Get
    End Property

    Public ReadOnly Property JackshaftConfiguration() As DamperJackshaft.Configuration
        Get
            ' The configuration is stored as text written through AddAppField and parsed back
            ' here, with None passed as the default.
            Return SwEnum(Of DamperJackshaft.Configuration).Parse(SwDataRow.GetStringValue(Row, "JackshaftConfiguration"), DamperJackshaft.Configuration.None)
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets the base list price.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BaseListPrice() As Double
        Get
            ' The price before program code and tag surcharges. UpdatePrices rebuilds ListPrice
            ' from it every time, and a value of 0 makes UpdatePrices leave every price as it is.
            Return SwDataRow.GetDoubleValue(Row, "BaseListPrice")
        End Get
        Set(ByVal value As Double)
            Row("BaseListPrice") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the total unit list price.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ListPrice() As Double
        Get
            Return SwDataRow.GetDoubleValue(Row, "ListPrice")
        End Get
        Set(ByVal value As Double)
            ' A table without a ListPrice column ignores the write. The other setters write
            ' unconditionally, and the DataRow indexer throws on an unknown column.
            If Not Row.Table.Columns("ListPrice") Is Nothing Then
                Row("ListPrice") = value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the total unit net price.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NetPrice() As Double
        Get
            Return SwDataRow.GetDoubleValue(Row, "NetPrice")
        End Get
        Set(ByVal value As Double)
            ' Normally ListPrice times the global multiplier for this table's application mode
            ' (see UpdatePrices). Initializers that set it directly use the multiplier for the
            ' Unknown mode.
            Row("NetPrice") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the extended price.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ExtendedPrice() As Double
        Get
            Return SwDataRow.GetDoubleValue(Row, "ExtendedPrice")
        End Get
        Set(ByVal value As Double)
            ' NetPrice times Qty, maintained by UpdatePrices.
            Row("ExtendedPrice") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the number of valves.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Qty() As Integer
        Get
            Return SwDataRow.GetIntegerValue(Row, "Qty")
        End Get
        Set(ByVal value As Integer)
            ' SetQty is the path that also refreshes prices; writing here alone leaves
            ' ExtendedPrice at its old value.
            Row("Qty") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Damper Bundle Quantity (DamperActuators schedule table only).
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DamperBundleQty() As Integer
        Get
            ' Filled from the damper row's ConfiguredQty. It becomes the quantity of the damper
            ' line and of its jackshaft child, and above 1 it changes the program code lookup (see
            ' GetPCodeSqlSelect).
            Return SwDataRow.GetIntegerValue(Row, "DamperBundleQty", 1)
        End Get
        Set(ByVal value As Integer)
            Row("DamperBundleQty") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the valve row data used to create this scheduleRow
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ValveRow() As DataRow
        Get
            ' The column holds the source DataRow object itself, not a copy of its values. An
            ' unset column (DBNull) reads as Nothing, which the LA-only checks rely on.
            If DBNull.Value.Equals(Row("ValveRow")) Then
                Return Nothing
            Else
                Return CType(Row("ValveRow"), DataRow)
            End If
        End Get
        Set(ByVal value As DataRow)
            Row("ValveRow") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the actuator rowdata used to create this scheduleRow
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ActuatorRow() As DataRow
        Get
            ' Holds the actuator, damper actuator, retrofit or quick-quote part row, whichever
            ' created the line. ActuatorProductLine, IsActuatorArchived and the actuator
            ' part-number builder read from it.
            If DBNull.Value.Equals(Row("ActuatorRow")) Then
                Return Nothing
            Else
                Return CType(Row("ActuatorRow"), DataRow)
            End If
        End Get
        Set(ByVal value As DataRow)
            Row("ActuatorRow") = value
        End Set
    End Property

    Public ReadOnly Property HasAccessories() As Boolean
        Get
            ' Set to True by SetAccessoriesText; a DBNull column reads as False.
            Return GetBooleanValue("HasAccessories")
        End Get
    End Property

    Public ReadOnly Property HasSetupCodes() As Boolean
        Get
            ' Written by LoadSetupCode; a DBNull column reads as False.
            Return GetBooleanValue("HasSetupCodes")
        End Get
    End Property

    ''' <summary>
    ''' gets the table name for this row.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TableName() As String
        Get
            Return Row.Table.TableName
        End Get
    End Property

    Public ReadOnly Property PCodeCount() As Integer
        Get
            ' LoadPCode writes this only when several codes match (their count) or none match (0).
            ' An unset column reads as 0.
            If IsDBNull(Row("PCodeCount")) Then
                Return 0
            Else
                Return CType(Row("PCodeCount"), Integer)
            End If
        End Get
    End Property

    Public ReadOnly Property Application() As ValveApplicationMode
        Get
            ' The table name doubles as the application mode, so a table named after a
            ' ValveApplicationMode member selects that member's multiplier in UpdatePrices; other
            ' names parse with Unknown passed as the default.
            Return SwEnum.Parse(Row.Table.TableName, ValveApplicationMode.Unknown)
        End Get
    End Property

    Public ReadOnly Property ScheduleName() As ScheduleTableName
        Get
            ' Also taken from the table name, with Unknown as the default. The schedule-specific
            ' branches (Water-only fields, PressureIndependent program codes, damper and retrofit
            ' part numbers) switch on it.
            Return SwEnum.Parse(Row.Table.TableName, ScheduleTableName.Unknown)
        End Get
    End Property

    ''' <summary>
    ''' Gets the retrofit type for this row (if defined).
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property RetrofitType() As RetrofitType
        Get
            ' InitializeRetrofit writes this column through StrUncram. The read applies
            ' StrCram before matching enum names. A RetrofitStyle name maps by value (damper
            ' Air, valve Water).
            Dim strRetrofitType As String = SwString.StrCram(SwDataRow.GetStringValue(Row, "RetrofitType"))
            Return SwEnum.Parse(strRetrofitType, CType(SwEnum.Parse(strRetrofitType, RetrofitStyle.Unknown), RetrofitType))
        End Get
    End Property

    Public ReadOnly Property PartSelectionType() As DalvirixPartSelectionType
        Get

            ' Water, Steam and PressureIndependent tables all map to the water assembly selection.
            ' Any table name that does not parse to a listed schedule yields Unknown.
            Select Case Me.ScheduleName

                Case ScheduleTableName.Water
                    Return DalvirixPartSelectionType.WaterAssembly
                Case ScheduleTableName.Steam
                    Return DalvirixPartSelectionType.WaterAssembly
                Case ScheduleTableName.PressureIndependent
                    Return DalvirixPartSelectionType.WaterAssembly
                Case ScheduleTableName.Retrofit
                    Return DalvirixPartSelectionType.RetroFit
                Case ScheduleTableName.DamperActuator
                    Return DalvirixPartSelectionType.DamperActuator
                Case ScheduleTableName.Sensors
                    Return DalvirixPartSelectionType.Sensor
                Case Else
                    Return DalvirixPartSelectionType.Unknown
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Gets true or false from the given Boolean column.
    ''' </summary>
    ''' <param name="strColumnName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetBooleanValue(ByVal strColumnName As String) As Boolean

        ' DBNull reads as False. Otherwise the value must convert to Boolean, and a missing column
        ' name makes the DataRow indexer throw.
        If IsDBNull(Row(strColumnName)) Then
            Return False
        Else
            Return CType(Row(strColumnName), Boolean)
        End If

    End Function

    ''' <summary>
    ''' Gets or sets the underlying data row.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Row() As DataRow
        Get
            ' Every other member goes through this property, so assigning another row re-targets
            ' the whole wrapper.
            Return mvarRow
        End Get
        Set(ByVal value As DataRow)
            mvarRow = value
        End Set
    End Property

#End Region

#End Region

#Region "Methods"

#Region "New"

    ''' <summary>
    ''' Wraps the given row without copying it, whether it is already in its table or a NewRow not
    ''' yet added. Either way every write lands in that DataRow.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        Row = dr
    End Sub

    ''' <summary>
    ''' Creates a new ScheduleRow instance from a DataGridViewRow.
    ''' </summary>
    ''' <param name="dgvRow"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal dgvRow As DataGridViewRow)
        ' The grid must be bound to a DataTable or DataView so that DataBoundItem is a
        ' DataRowView; any other bound object makes the CType fail.
        Dim drv As DataRowView = CType(dgvRow.DataBoundItem, DataRowView)
        Row = drv.Row
    End Sub
#End Region

#Region "Initializers"

    '
    ' Initializers
    '

    ''' <summary>
    ''' Initializes the data row passed to this method.
    ''' </summary>
    ''' <param name="damperActuatorRow"></param>
    ''' <remarks></remarks>
    Public Sub InitializeDamperActuator(ByVal damperActuatorRow As DataRow, parameters As DamperActuatorParameters, ByVal boolAddZgBracket As Boolean, Optional boolUpdateRow As Boolean = False)

        Dim col As DataColumn

        'Invoke add function on parent datatable
        If boolUpdateRow Then
            ' On update the configuration already stored on the row wins and is written back into
            ' the caller's parameters object. A new row instead records the parameters'
            ' configuration in the row.
            parameters.JackshaftConfiguration = Me.JackshaftConfiguration
        Else
            AddAppField("JackshaftConfiguration", parameters.JackshaftConfiguration)
        End If

        ' A jackshaft-only line becomes the jackshaft linkage part itself: no damper row columns
        ' are copied, no ActuatorRow is stored and no accessories are added.
        If parameters.JackshaftConfiguration = DamperJackshaft.Configuration.JackshaftOnly Then

            'Jackshaft Only (accessory)

            RowMfgPartNumber = DamperJackshaft.PartNumber
            Row("AccessoryDescription") = "Jackshaft Linkage"
            ListPrice = CType(DamperJackshaft.Price, Double)
            BaseListPrice = ListPrice
            Row("PartNumberType") = "MN"

            If Not boolUpdateRow Then
                ' ConfigureNewRow sets quantity 1, a new id and position. SetQty then replaces the
                ' quantity with the bundle quantity, so ExtendedPrice is based on that count.
                ConfigureNewRow()
                SetQty(Me.DamperBundleQty)
            End If

        Else
            'Add all valid columns from datarow
            For Each col In Row.Table.Columns
                If damperActuatorRow.Table.Columns.Contains(col.ColumnName) Then
                    Row(col.ColumnName) = damperActuatorRow(col.ColumnName)
                End If
            Next

            Row("ActuatorMfgPartNumber") = SwDataRow.GetStringValue(damperActuatorRow, "MfgPartNumber")

            ListPrice = SwDataRow.GetDoubleValue(damperActuatorRow, "ListPrice")

            With parameters

                ' Column names come from the parameters object. Each measurement is written only
                ' when positive, so a zero leaves whatever the column already held; type and blade
                ' type are always written.
                AddAppField(.DamperTypeName, .DamperType)


                If .DamperArea > 0 Then AddAppField(.DamperAreaName, .DamperArea)

                If .DamperHeight > 0 Then AddAppField(.DamperHeightName, .DamperHeight)

                If .DamperWidth > 0 Then AddAppField(.DamperWidthName, .DamperWidth)

                If .DamperDiameter > 0 Then AddAppField(.DamperDiameterName, .DamperDiameter)

                AddAppField(.DamperBladeTypeName, .DamperBladeType)
                If .AirFlowCFM > 0 Then AddAppField(.AirFlowCFMName, .AirFlowCFM)
                If .AirFlowFPM > 0 Then AddAppField(.AirFlowFPMName, .AirFlowFPM)

                If .ManufacturersTorqueRating > 0 Then AddAppField(.ManufacturersTorqueRatingName, .ManufacturersTorqueRating)
                If .CalculatedRequiredTorque > 0 Then AddAppField(.CalculatedRequireTorqueName, .CalculatedRequiredTorque)
                If .RequiredForce > 0 Then AddAppField(.RequiredForceName, .RequiredForce)
                If .DamperCrankArmLength > 0 Then AddAppField(.DamperCrankArmLengthName, .DamperCrankArmLength)

                AddAppField("FpmLevel", .FpmLevel)

            End With

            ActuatorRow = damperActuatorRow
            ' Read before ConfigureNewRow and SetQty below, which use it as the line's quantity.
            DamperBundleQty = SwDataRow.GetIntegerValue(damperActuatorRow, "ConfiguredQty", 1)
            If Not (boolUpdateRow) Then
                ConfigureNewRow()
                SetQty(Me.DamperBundleQty)
            End If

            Select Case parameters.JackshaftConfiguration

                Case DamperJackshaft.Configuration.Assembly

                    ' Adds the jackshaft assembly price to the base, e.g. an actuator at 250 with
                    ' an assembly price of 40 gives 290 before program code and tag surcharges.
                    BaseListPrice = BaseListPrice + DamperJackshaft.AssemblyPrice

                    UpdatePrices()

                Case DamperJackshaft.Configuration.Accessory

                    Dim dr As DataRow
                    Dim r As ScheduleRow

                    ' The jackshaft child is built on a detached NewRow through a temporary
                    ' wrapper and added to the table last. It links to this line through
                    ' ParentAssembly and takes position "N.1".
                    dr = Row.Table.NewRow


                    r = New ScheduleRow(dr)

                    r.IsAccessory = True
                    r.RequiredAccessory = True

                    'Add jackshaft accessory line
                    dr("RowMfgPartNumber") = DamperJackshaft.PartNumber
                    dr("ParentAssembly") = AssemblyId
                    dr("AccessoryDescription") = "Jackshaft Linkage"
                    r.ListPrice = DamperJackshaft.Price
                    r.BaseListPrice = r.ListPrice
                    ' This multiplier stands only if UpdatePrices exits early. r.SetQty below runs
                    ' UpdatePrices, which, outside the EU region and with a nonzero base, rewrites
                    ' NetPrice with the multiplier for the table's application mode.
                    r.NetPrice = (SwDataRow.GetDoubleValue(dr, "ListPrice") * DalvirixGlobals.Current(ValveApplicationMode.Unknown))
                    r.Pos = Pos & ".1"

                    'Set quantity
                    r.SetQty(DamperBundleQty)

                    dr("PartNumberType") = "MN"

                    Row.Table.Rows.Add(dr)

                Case DamperJackshaft.Configuration.JackshaftOnly
                    'Handled above
            End Select


            ' Looks up this assembly's accessories and adds the one numbered "ZG-102" only when
            ' exactly one such row comes back; no match or several matches add nothing.
            If boolAddZgBracket Then

                Dim dt As DataTable
                Dim arrDr() As DataRow

                dt = GetAccessories(ValveMfgPartNumber, ActuatorMfgPartNumber, ActuatorProductLine, Me, ScheduleTableName.DamperActuator)
                arrDr = dt.Select("MfgPartNumber = 'ZG-102'")

                If arrDr.Length = 1 Then
                    Dim listDataRows As New List(Of DataRow)(arrDr)
                    AddAccessories(listDataRows)
                End If

            End If

        End If

    End Sub

    Public Sub UpdateScheduleRowWithNewDamperActuator(damperActuatorRow As DataRow, parameters As DamperActuatorParameters, ByVal boolAddZgBracket As Boolean)
        ' When the DamperActuatorParameters slider changes, the jackshaft configuration can change
        ' When the configuration changes, the accessories must be modified:
        '   the old accessory removed and the new accessory row added
        '   or
        '   the new assembly must have the new accessory removed to prevent duplication
        ' Remove all the current accessories

        Me.RemoveAllAccessories()
        ' create new accessory or remove the accessory (modify the assembly)
        InitializeDamperActuator(damperActuatorRow, parameters, boolAddZgBracket, True)

        ' Update mode skips ConfigureNewRow, so the id and position survive. The Assembly branch
        ' rewrote ListPrice from the old base, so ListPrice is reset to the new actuator's price
        ' and the base rebuilt from it: with an actuator at 250 and an assembly price of 40 the
        ' base is 290, whatever the line held before.
        Me.ListPrice = SwDataRow.GetDoubleValue(damperActuatorRow, "ListPrice")

        ' update the assembly baselistprice with the new value
        If Me.JackshaftConfiguration = DamperJackshaft.Configuration.Assembly Then
            Me.BaseListPrice = Me.ListPrice + DamperJackshaft.AssemblyPrice
        Else
            Me.BaseListPrice = Me.ListPrice
        End If

        ' The program code is reloaded before the part number, because the actuator number embeds
        ' it.
        Me.LoadPCode()

        Me.UpdateAssemblyPartNumber()
        Me.UpdatePrices()

    End Sub

    Public Sub InitializePipingPackage(ByVal parameters As PipingPackageParameters, ByVal componentsTable As Hashtable)

        ' A "Components" package becomes one priced line for a single part. Any other package type
        ' becomes a parent line with one child row per chosen component.
        If parameters.PipingPackageType = "Components" Then

            Row("AssemblyId") = Guid.NewGuid

            LoadRowForPipingPackageComponent(parameters, componentsTable)

            Pos = (Row.Table.Select("IsAccessory = False").Length + 1).ToString

            SetQty(1)

        Else

            Dim intAccessoryCount As Integer = 0

            Row("AssemblyId") = Guid.NewGuid
            IsAccessory = False

            'Set up assembly row end values
            Pos = (Row.Table.Select("IsAccessory = False").Length + 1).ToString

            ' Pos is set before the children are created because LoadRowForPipingPackageValves
            ' numbers them from it as "N.1", "N.2" and so on.
            LoadRowForPipingPackageValves(parameters, componentsTable)

            ' A linked quantity above zero carries over from the linked assembly; otherwise the
            ' package starts at 1.
            If parameters.LinkedQty > 0 Then
                SetQty(parameters.LinkedQty)
            Else
                SetQty(1)
            End If

            'Set Tags
            If Not parameters.LinkedTagging = String.Empty Then Row("Note") = "Tags: " & parameters.LinkedTagging


        End If

    End Sub

    Private Sub LoadRowForPipingPackageComponent(ByVal parameters As PipingPackageParameters, ByVal componentsTable As Hashtable)

        IsAccessory = False

        'Set up the inch and metric size lookup tables, the ones the piping sizes are coded in
        Dim IndexInchesLookUpTable As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodySize")
        ' Piping sizes are integer codes looked up in the valve body size tables, one for inch
        ' text and one for metric text, through SetSizeForMetric.
        Dim IndexMmLookUpTable As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodySizeMetric")

        'Set up header fields
        Row("RowMfgPartNumber") = parameters.PipingReorderNumber
        Row("PipingBoxNumber") = parameters.PipingComponentBoxNumber
        Row("PipingComponentType") = parameters.PipingComponentType
        Row("PipingComponentBodyEndFitting") = parameters.PipingComponentBodyFitting
        'Inches
        SetSizeForMetric(Row, "PipingComponentBodyEndSize",
                    parameters.PipingComponentBodySize,
                    IndexInchesLookUpTable, IndexMmLookUpTable)
        Row("PipingComponentTailEndFitting") = parameters.PipingComponentTailFitting
        Row("PipingExtensions") = parameters.PipingExtensions
        'Hose Size
        If parameters.PipingComponentBoxNumber = 5 Then
            ' Box number 5 records a hose size in place of a tail end size. Every other box
            ' records the tail end size, and the unused one of the two columns is left as it was.
            SetSizeForMetric(Row, "PipingComponentHoseSize",
                        parameters.PipingComponentHoseSize,
                        IndexInchesLookUpTable, IndexMmLookUpTable)
        Else
            'Tail End Size
            SetSizeForMetric(Row, "PipingComponentTailEndSize",
                        parameters.PipingComponentTailSize,
                        IndexInchesLookUpTable, IndexMmLookUpTable)
        End If

        ' Compared in lower case, so capitalisation of the component type does not matter; only
        ' manual balance valves receive a venturi number.
        If parameters.PipingComponentType.ToLower = "manual balance valve" Then
            Row("PipingComponentVenturiNumber") = parameters.PipingComponentVenturiNumber
        End If

        Row("PipingComponentPTPort") = parameters.PipingPTPort
        Row("PipingPackageType") = parameters.PipingPackageType

        'Set up pricing columns
        ListPrice = parameters.PipingComponentUnitPrice
        BaseListPrice = parameters.PipingComponentUnitPrice
        ' The net price uses the multiplier for the Unknown mode. InitializePipingPackage calls
        ' SetQty afterwards, and its UpdatePrices recomputes NetPrice from the table's mode
        ' outside the EU region.
        NetPrice = parameters.PipingComponentUnitPrice * DalvirixGlobals.Current(ValveApplicationMode.Unknown)

        ' All three part-number-kind flag columns are cleared for piping lines, whereas the
        ' assembly builders set Typecode or Materialnumber.
        Row("Typecode") = False
        Row("Materialnumber") = False
        Row("Marketdesctiption") = False

    End Sub

    ''' <summary>
    ''' Writes three columns from one integer size code: the inch text into strColumnName, the
    ''' metric text into strColumnName &amp; "Metric" and the raw code into strColumnName &amp;
    ''' "Value". For example, "PipingCoilSize" fills PipingCoilSize, PipingCoilSizeMetric and
    ''' PipingCoilSizeValue. A code of 0 or less blanks both texts but still stores the code.
    ''' </summary>
    Private Sub SetSizeForMetric(ByVal dr As DataRow,
            ByVal strColumnName As String, ByVal intSize As Integer,
            ByVal ltSizeInches As LookUpTable, ByVal ltSizeMm As LookUpTable)

        If intSize > 0 Then
            dr(strColumnName) = ltSizeInches.FindByValue(intSize).DefaultDisplayText
            dr(strColumnName & "Metric") = ltSizeMm.FindByValue(intSize).DefaultDisplayText
        Else
            dr(strColumnName) = String.Empty
            dr(strColumnName & "Metric") = String.Empty
        End If

        dr(strColumnName & "Value") = intSize

    End Sub

    ''' <summary>
    ''' Fills the parent line of a valve piping package and creates one required, quantity-locked
    ''' child per component. The parent's price is the sum of the component prices, so the parent's
    ''' AssemblyId and Pos must already be set when this runs.
    ''' </summary>
    Private Sub LoadRowForPipingPackageValves(ByVal parameters As PipingPackageParameters, ByVal componentsTable As Hashtable)

        Dim component As DictionaryEntry
        Dim dr As DataRow
        Dim intSourceRowValue As Integer
        Dim drNew As DataRow
        Dim blnSelfContainedPiping As Boolean
        Dim intAccessoryCount As Integer = 0

        'Set up the inch and metric size lookup tables, the ones the piping sizes are coded in
        Dim IndexInchesLookUpTable As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodySize")
        Dim IndexMmLookUpTable As LookUpTable = LookUpTableDictionary.FindLookUpTable("ValveBodySizeMetric")

        'Set up header fields
        SetSizeForMetric(Row, "PipingCoilSize",
                     parameters.PipingCoilSize,
                     IndexInchesLookUpTable,
                     IndexMmLookUpTable)
        Row("PipingExtensions") = parameters.PipingExtensions
        Row("PipingFlowRate") = parameters.PipingFlowRate
        Row("PipingPackageType") = parameters.PipingPackageType
        Row("PipingPTPort") = parameters.PipingPTPort
        SetSizeForMetric(Row, "PipingRunoutPipeSize",
                     parameters.PipingRunoutPipeSize,
                     IndexInchesLookUpTable,
                     IndexMmLookUpTable)
        Row("PipingValvePartNumber") = parameters.PipingValvePartNumber
        Row("PipingValveLocation") = parameters.PipingValveLocation
        Row("PipingValveType") = parameters.PipingValveType


        RowMfgPartNumber = parameters.PipingReorderNumber

        'Add linked assembly info
        Row("PipingPackagedLinkedTableName") = parameters.LinkedTableName
        Row("PipingPackagedLinkedAssemblyId") = parameters.LinkedAssemblyId

        'Set up pricing columns

        Dim pipingPackageListPrice As Double = 0.0
        ' Each entry maps a box number key to the chosen component's DataRowView. Hashtable
        ' enumeration order does not follow the keys, so children are numbered "N.1", "N.2" in
        ' enumeration order, not in box order.
        For Each component In componentsTable

            intAccessoryCount += 1

            dr = CType(component.Value, DataRowView).Row
            drNew = Row.Table.NewRow
            Dim scheduleRowTemp = New ScheduleRow(drNew)


            ' Key "1" marks self-contained piping: its size comes from PipeSize instead of
            ' BodySize, its extensions read "No" and its price is counted twice. For example, box
            ' 1 at 40 and box 2 at 25 give a package price of 40*2 + 25 = 105.
            blnSelfContainedPiping = (component.Key.ToString = "1")
            scheduleRowTemp.IsAccessory = True
            scheduleRowTemp.RequiredAccessory = True
            scheduleRowTemp.DisableEditQty = True
            ' Children link to the parent's current AssemblyId. InitializePipingPackage assigns a
            ' new id before calling here, and the update path keeps the existing id.
            drNew("ParentAssembly") = Row("AssemblyId")

            drNew("RowMfgPartNumber") = dr("PartNumber")
            drNew("PipingBoxNumber") = component.Key
            drNew("PipingComponentType") = dr("PartType")
            If blnSelfContainedPiping Then
                'Inches
                intSourceRowValue = SwDataRow.GetIntegerValue(dr, "PipeSize")
                SetSizeForMetric(drNew, "PipingComponentBodyEndSize",
                                       intSourceRowValue,
                                       IndexInchesLookUpTable, IndexMmLookUpTable)
                pipingPackageListPrice += CDbl(dr("ListPrice")) * 2
            Else
                'Inches
                intSourceRowValue = SwDataRow.GetIntegerValue(dr, "BodySize")
                SetSizeForMetric(drNew, "PipingComponentBodyEndSize",
                                       intSourceRowValue,
                                       IndexInchesLookUpTable, IndexMmLookUpTable)
                pipingPackageListPrice += CDbl(dr("ListPrice"))
            End If
            drNew("PipingComponentBodyEndFitting") = dr("BodyType")
            'Inches
            intSourceRowValue = SwDataRow.GetIntegerValue(dr, "TailSize")
            SetSizeForMetric(drNew, "PipingComponentTailEndSize",
                                       intSourceRowValue,
                                       IndexInchesLookUpTable, IndexMmLookUpTable)
            drNew("PipingComponentTailendFitting") = dr("TailType")
            drNew("PipingComponentPTPort") = dr("PtPort")
            SetSizeForMetric(drNew, "PipingComponentHoseSize",
                                       SwDataRow.GetIntegerValue(dr, "PipeLength"),
                                       IndexInchesLookUpTable, IndexMmLookUpTable)
            If Not blnSelfContainedPiping Then
                drNew("PipingExtensions") = parameters.PipingExtensions
            Else
                drNew("PipingExtensions") = "No"
            End If
            ' A PtPort of 0 shows "No" and any other number "Yes"; a DBNull value makes CInt
            ' throw.
            If CInt(dr("PtPort")) = 0 Then
                drNew("PipingPtPort") = "No"
            Else
                drNew("PipingPtPort") = "Yes"
            End If

            drNew("Typecode") = False
            drNew("Materialnumber") = False
            drNew("Marketdesctiption") = False
            scheduleRowTemp.Pos = Pos & "." & intAccessoryCount
            ' Each child is added to the table as soon as it is filled, so the table grows inside
            ' the loop rather than in one step.
            Row.Table.Rows.Add(drNew)

        Next

        Row("Typecode") = False
        Row("Materialnumber") = False
        Row("Marketdesctiption") = False
        ' The parent carries the summed package price in both list and base, so a later
        ' UpdatePrices starts from the package total.
        ListPrice = pipingPackageListPrice
        BaseListPrice = pipingPackageListPrice

    End Sub

    Public Sub UpdateScheduleRowWithNewPipingPackage(ByVal parameters As PipingPackageParameters, componentsTable As Hashtable)

        ' A components line is just reloaded in place and keeps its children; UpdatePrices is not
        ' run on this branch.
        If parameters.PipingPackageType = "Components" Then
            LoadRowForPipingPackageComponent(parameters, componentsTable)
        Else
            ' Valve packages drop every existing child first, so the reload recreates them under
            ' the same AssemblyId and Pos; prices are then recomputed from the new total.
            Me.RemoveAllAccessories()
            LoadRowForPipingPackageValves(parameters, componentsTable)
            Me.UpdatePrices()
        End If

    End Sub


    ''' <summary>
    ''' Creates a new row from the passed Damper Actuator Retrofit comparison datarow.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitializeRetrofit(ByVal damperActuatorRetrofitRow As DataRow,
                                  intScheduleTableName As ScheduleTableName,
                                  intRetrofiteType As RetrofitStyle,
                                  parameters As RetrofitParameters,
                                  ByVal boolLinkageOnly As Boolean)

        Dim dc As DataColumn
        Dim ltSizeInches As LookUpTable
        Dim ltSizeMm As LookUpTable

        ' A linkage-only line stands alone. Part number, description and price come from the
        ' linkage columns of the comparison row, no actuator columns are copied and no ActuatorRow
        ' is stored.
        If boolLinkageOnly Then

            'Retrofit Linkage Only (accessory)

            RowMfgPartNumber = SwDataRow.GetStringValue(damperActuatorRetrofitRow, "Linkage")
            Row("AccessoryDescription") = damperActuatorRetrofitRow("LinkageDescription")
            Row("RetrofitManufacturer") = parameters.Manufacturer
            Row("RetrofitModelNumber") = parameters.ModelNumber

            ListPrice = SwDataRow.GetDoubleValue(damperActuatorRetrofitRow, "LinkageListPrice")
            BaseListPrice = ListPrice
            ' SetQty(1) below re-runs UpdatePrices, which replaces this net price outside the EU
            ' region.
            NetPrice = ListPrice * DalvirixGlobals.Current(ValveApplicationMode.Unknown)

            Row("AssemblyId") = Guid.NewGuid
            IsAccessory = False

            'Set up assembly row end values
            Pos = (Row.Table.Select("IsAccessory = False").Length + 1).ToString

            SetQty(1)

        Else

            'Add all valid columns from datarow
            For Each dc In Row.Table.Columns
                If damperActuatorRetrofitRow.Table.Columns.Contains(dc.ColumnName) Then
                    Row(dc.ColumnName) = damperActuatorRetrofitRow(dc.ColumnName)
                End If
            Next

            Row("ActuatorMfgPartNumber") = SwDataRow.GetStringValue(damperActuatorRetrofitRow, "MfgPartNumber")
            Row("RetrofitType") = SwString.StrUncram(intRetrofiteType.ToString)

            ListPrice = SwDataRow.GetDoubleValue(damperActuatorRetrofitRow, "ListPrice")

            'Add Retrofit parameters to table

            AddAppField("RetrofitManufacturer", parameters.Manufacturer)
            AddAppField("RetrofitModelNumber", parameters.ModelNumber)

            'Set up the size lookup tables
            ltSizeInches = LookUpTableDictionary.FindLookUpTable("ValveRetrofitSize")
            ' Retrofit valve sizes use their own inch and metric lookup tables, not the valve body
            ' size tables used for piping.
            ltSizeMm = LookUpTableDictionary.FindLookUpTable("ValveRetrofitSizeMetric")

            'Set up header fields
            AddAppField("RetrofitValveType", parameters.ValveType)
            AddAppField("RetrofitValveTypeText", parameters.ValveTypeText)

            SetSizeForMetric(Row, "RetrofitValveSize",
                         parameters.ValveSize,
                         ltSizeInches,
                         ltSizeMm)

            AddAppField("RetrofitValveCloseOff", parameters.ValveCloseOff)
            AddAppField("RetrofitValvePattern", parameters.ValvePattern)

            ' Stored before ConfigureNewRow so that accessory detection and the actuator
            ' part-number builder read this retrofit row.
            ActuatorRow = damperActuatorRetrofitRow

            ConfigureNewRow()

            ' The starting quantity comes from the retrofit row's ActuatorQty column instead of
            ' the fixed 1 set by ConfigureNewRow.
            SetQty(SwDataRow.GetIntegerValue(damperActuatorRetrofitRow, "ActuatorQty", 1, 1))


            ' A valve retrofit gets a required linkage child at "N.1" with quantity 1, priced from
            ' the linkage columns. Other styles get a one-line summary of the competitor actuator
            ' instead.
            If intRetrofiteType = RetrofitStyle.ValveRetrofit Then

                Dim dr As DataRow
                Dim r As ScheduleRow

                dr = Row.Table.NewRow

                r = New ScheduleRow(dr)
                r.IsAccessory = True
                r.RequiredAccessory = True

                'Add linkage accessory line
                dr("RowMfgPartNumber") = damperActuatorRetrofitRow("Linkage")
                dr("ParentAssembly") = AssemblyId
                dr("AccessoryDescription") = damperActuatorRetrofitRow("LinkageDescription")

                dr("RetrofitManufacturer") = parameters.Manufacturer
                dr("RetrofitModelNumber") = parameters.ModelNumber

                r.ListPrice = SwDataRow.GetDoubleValue(damperActuatorRetrofitRow, "LinkageListPrice")
                r.BaseListPrice = r.ListPrice
                r.NetPrice = SwDataRow.GetDoubleValue(dr, "ListPrice") * DalvirixGlobals.Current(ValveApplicationMode.Unknown)
                r.Pos = Pos & ".1"

                r.SetQty(1)

                dr("PartNumberType") = "MN"

                Row.Table.Rows.Add(dr)

            Else

                Dim intTorque As Integer
                Dim strPowerSupply As String
                Dim strControlSIgnal As String
                Dim strRunTime As String
                Dim strCompetitorInfo As String

                intTorque = SwDataRow.GetIntegerValue(damperActuatorRetrofitRow, "Torque")
                strPowerSupply = SwDataRow.GetStringValue(damperActuatorRetrofitRow, "PowerSupply")
                strControlSIgnal = SwDataRow.GetStringValue(damperActuatorRetrofitRow, "ControlSignal")
                strRunTime = SwDataRow.GetStringValue(damperActuatorRetrofitRow, "RunTime")
                strCompetitorInfo = String.Empty

                ' Each non-empty part is joined with ", ". For example, torque 90, power supply
                ' "24 VAC", an empty control signal and run time "95" give "90 in/lbs, 24 VAC, 95
                ' sec". A zero torque or an empty field is left out, with no stray separator.
                If intTorque > 0 Then
                    strCompetitorInfo = intTorque.ToString & " in/lbs"
                End If

                If Not strPowerSupply = String.Empty Then
                    If Not strCompetitorInfo = String.Empty Then
                        strCompetitorInfo = strCompetitorInfo & ", "
                    End If
                    strCompetitorInfo = strCompetitorInfo & strPowerSupply
                End If

                If Not strControlSIgnal = String.Empty Then
                    If Not strCompetitorInfo = String.Empty Then
                        strCompetitorInfo = strCompetitorInfo & ", "
                    End If
                    strCompetitorInfo = strCompetitorInfo & strControlSIgnal
                End If

                If Not strRunTime = String.Empty Then
                    If Not strCompetitorInfo = String.Empty Then
                        strCompetitorInfo = strCompetitorInfo & ", "
                    End If
                    strCompetitorInfo = strCompetitorInfo & strRunTime & " sec"
                End If

                Row("RetrofitCompetitorInfo") = strCompetitorInfo

            End If
        End If

    End Sub

    ''' <summary>
    ''' Create a new schedule row from the passed DataRows and initialize common fields.
    ''' </summary>
    ''' <param name="valveRow"></param>
    ''' <param name="actuatorRow"></param>
    ''' <param name="appParams"></param>
    ''' <remarks></remarks>
    Public Sub InitializeValveAssembly(ByVal valveRow As DataRow, ByVal actuatorRow As DataRow,
                                       ByVal appParams As ValveApplicationParameters,
                                       intScheduleTableName As ScheduleTableName)

        Dim col As DataColumn

        'Add all valid columns from both datarows, except for closeoffratiotext
        For Each col In Row.Table.Columns
            ' When both source rows have a column, the valve value wins. The one exception is
            ' ActuatorValveCloseOffText, which always comes from the actuator row when it has that
            ' column.
            If valveRow.Table.Columns.Contains(col.ColumnName) AndAlso col.ColumnName <> "ActuatorValveCloseOffText" Then
                Row(col.ColumnName) = valveRow(col.ColumnName)
            ElseIf actuatorRow.Table.Columns.Contains(col.ColumnName) Then
                Row(col.ColumnName) = actuatorRow(col.ColumnName)
            End If
        Next

        If CInt(valveRow("ValveBodyStyle").ToString) = ValveBodyStyle.PI6WCCV OrElse CInt(valveRow("ValveBodyStyle").ToString) = ValveBodyStyle.CCV6W Then
            Row("ActuatorValveCloseOffText") = ("") 'Must manually set to empty as actuator row holds valve = nothing
        End If

        ' Taken from the actuator row after the copy, so it replaces any ListPrice copied from the
        ' valve row.
        ListPrice = SwDataRow.GetDoubleValue(actuatorRow, "ListPrice")

        'Add applicaton parameters to table
        AddAppField("Flow", appParams.Flow)
        AddAppField("FlowS2", appParams.FlowS2)
        ' The requested flow is stored twice, as Flow and as RequiredFlow, and likewise for the S2
        ' values; AddAppField skips any name the table lacks.
        AddAppField("RequiredFlow", appParams.Flow)
        AddAppField("RequiredFlowS2", appParams.FlowS2)
        AddAppField("DifferentialPressure", appParams.DifferentialPressure)
        AddAppField("DifferentialPressureS2", appParams.DifferentialPressureS2)
        AddAppField("InletPressure", appParams.InletPressure)
        AddAppField("OutletPressure", appParams.OutletPressure)
        AddAppField("RequiredCvKvs", appParams.CvKvs)
        AddAppField("RequiredCvKvsS2", appParams.CvKvsS2)
        AddAppField("MinDpv", appParams.MinDpv)
        AddAppField("MaxDpv", appParams.MaxDpv)
        AddAppField("MinDpv2", appParams.MinDpv2)
        AddAppField("PipeSize", appParams.PipeSize)
        AddAppField("PipeSizeValue", appParams.PipeSizeValue)
        AddAppField("PipeSizeMetric", appParams.PipeSizeMetric)
        AddAppField("Power", appParams.Power)
        AddAppField("DeltaTemp", appParams.DeltaTemp)

        'Set valve and actuator rows to allow for use of lookup tables
        Me.ValveRow = valveRow
        ' Stored before LoadSetupCode and ConfigureNewRow, because the LA-only test in
        ' UpdateAssemblyPartNumber and the actuator product line used by the accessory check read
        ' from these rows.
        Me.ActuatorRow = actuatorRow

        ' Actual differential pressures are recorded only for Water schedules.
        If intScheduleTableName = ScheduleTableName.Water Then

            AddAppField("ActualDifferentialPressure", appParams.ActualDifferentialPressure)
            AddAppField("ActualDifferentialPressure60", appParams.ActualDifferentialPressure60)

        End If

        ' QCV bodies show their factory Kv setting with the translated flow units appended after a
        ' space.
        If SwDataRow.GetEnumValue(Of ValveBodyStyle)(valveRow, "ValveBodyStyle") = ValveBodyStyle.QCV Then
            Row("ValveCvKvsFactory") = SwDataRow.GetStringValue(valveRow, "ValveKvFactorySetting") & " " & DalvirixTextTranslations.GetText("lblFlowUnitsM3h")
        End If

        ' Must run before ConfigureNewRow, whose UpdateValveAssemblyPartNumber reads SetupCode to
        ' decide between the configure text and an assembly lookup.
        LoadSetupCode()

        ConfigureNewRow()

        If Me.HasPipingPackage Then
            Row.Item("PipingPackage") = DalvirixTable.ConfigurePiping
        End If

    End Sub

    ''' <summary>
    ''' A valve-only line: no actuator row is stored, so the part number depends on the valve's
    ''' LAOnly flag. ListPrice comes only from a ListPrice column copied from the valve row, and
    ''' ConfigureNewRow turns it into the base price.
    ''' </summary>
    Public Sub InitializeLaValveAssembly(ByVal valveRow As DataRow,
                                         ByVal appParams As ValveApplicationParameters,
                                         intScheduleTableName As ScheduleTableName)

        Dim col As DataColumn

        'Add all valid columns from both datarows, except for closeoffratiotext
        For Each col In Row.Table.Columns
            If valveRow.Table.Columns.Contains(col.ColumnName) AndAlso col.ColumnName <> "ActuatorValveCloseOffText" Then
                Row(col.ColumnName) = valveRow(col.ColumnName)
            End If
        Next

        'Add applicaton parameters to table
        AddAppField("Flow", appParams.Flow)
        AddAppField("FlowS2", appParams.FlowS2)
        AddAppField("RequiredFlow", appParams.Flow)
        AddAppField("RequiredFlowS2", appParams.FlowS2)
        AddAppField("DifferentialPressure", appParams.DifferentialPressure)
        AddAppField("DifferentialPressureS2", appParams.DifferentialPressureS2)
        AddAppField("InletPressure", appParams.InletPressure)
        AddAppField("OutletPressure", appParams.OutletPressure)
        AddAppField("RequiredCvKvs", appParams.CvKvs)
        AddAppField("RequiredCvKvsS2", appParams.CvKvsS2)
        AddAppField("MinDpv", appParams.MinDpv)
        AddAppField("MaxDpv", appParams.MaxDpv)
        AddAppField("MinDpv2", appParams.MinDpv2)
        AddAppField("PipeSize", appParams.PipeSize)
        AddAppField("PipeSizeValue", appParams.PipeSizeValue)
        AddAppField("PipeSizeMetric", appParams.PipeSizeMetric)
        AddAppField("Power", appParams.Power)
        AddAppField("DeltaTemp", appParams.DeltaTemp)

        'Set valve and actuator rows to allow for use of lookup tables
        Me.ValveRow = valveRow
        ' The valve's MfgPartNumber is copied into ValveMfgPartNumber explicitly, because an
        ' LA-only valve line numbers itself with it.
        Row("ValveMfgPartNumber") = valveRow("MfgPartNumber")

        ConfigureNewRow()

    End Sub


    ''' <summary>
    ''' An actuator-only line: the actuator row's columns and price are copied and the row is
    ''' stored, so IsLaActuatorPart can read its LAOnly flag during ConfigureNewRow.
    ''' </summary>
    Public Sub InitializeLaActuatorAssembly(ByVal actuatorRow As DataRow,
                             intScheduleTableName As ScheduleTableName)

        Dim col As DataColumn

        For Each col In Row.Table.Columns
            If actuatorRow.Table.Columns.Contains(col.ColumnName) Then
                Row(col.ColumnName) = actuatorRow(col.ColumnName)
            End If
        Next

        Me.ActuatorRow = actuatorRow
        ListPrice = SwDataRow.GetDoubleValue(actuatorRow, "ListPrice")

        ConfigureNewRow()

    End Sub


    Public Function HasPipingPackage() As Boolean
        Return False
    End Function

    Public Sub InitializeSensorRow(ByVal drRow As DataRow)
        ' ConfigureNewSensorRow copies whatever ListPrice the row already holds into BaseListPrice
        ' and assigns id, position, quantity and the accessory flag; it loads no program code and
        ' builds no part number.
        ConfigureNewSensorRow()
    End Sub

    ''' <summary>
    ''' A quick quote line: the part row's columns that the schedule shares, its part number and
    ''' price, and the part row itself, which the quick quote selector reads back on edit. A new
    ''' line gets an id, position and quantity 1; an updated one keeps them.
    ''' </summary>
    Public Sub InitializeQuickQuote(ByVal drPart As DataRow, ByVal boolUpdateRow As Boolean)
        For Each dc As DataColumn In Row.Table.Columns
            If drPart.Table.Columns.Contains(dc.ColumnName) Then Row(dc.ColumnName) = drPart(dc.ColumnName)
        Next
        ' The part's PartNumber becomes both the line's part number and its MarketDescription, and
        ' for rows from the Actuators table also its ActuatorMfgPartNumber.
        RowMfgPartNumber = SwDataRow.GetStringValue(drPart, "PartNumber")
        AddAppField("MarketDescription", RowMfgPartNumber)
        If SwDataRow.GetStringValue(drPart, "TableName") = "Actuators" Then Row("ActuatorMfgPartNumber") = RowMfgPartNumber
        ActuatorRow = drPart
        ListPrice = SwDataRow.GetDoubleValue(drPart, "ListPrice")
        ' On update the base is reset to the part's price before UpdatePrices, so surcharges are
        ' added to the fresh price rather than stacked on an old total; the id, position and
        ' quantity stay.
        If boolUpdateRow Then
            BaseListPrice = ListPrice
            UpdatePrices()
        Else
            ConfigureNewSensorRow()
        End If
    End Sub

    Public Sub InitializeRetrofitRow(ByVal drRow As DataRow, ByVal drCompetitor As DataRow)

        ' The row's columns must already be filled; this assigns id, position and quantity, and a
        ' competitor row may trigger automatic water retrofit accessories.
        ConfigureNewRetrofitRow(drCompetitor)

    End Sub

#End Region

    ''' <summary>
    ''' Initializes garbage/misc table fields and updates price, setupcode etc.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ConfigureNewRow()

        ' The base must be set before SetQty, because SetQty runs UpdatePrices, which does nothing
        ' while BaseListPrice is 0.
        BaseListPrice = ListPrice
        'Set up default qty of 1
        SetQty(1)

        'Set up row Id
        Row("AssemblyId") = Guid.NewGuid
        ' A new AssemblyId is assigned before the accessory check and position count, so no
        ' existing children are linked to this line yet.
        IsAccessory = False

        'Set up assembly row end values
        Pos = (Row.Table.Select("IsAccessory = False").Length + 1).ToString

        ' Marks the line as having accessories when the valve, actuator or sensor part numbers
        ' have any linked accessory; nothing is added here.
        SetAccessoriesColumn()

        ' The program code is loaded before the part number, because both part-number builders
        ' test or embed PCode.
        LoadPCode()

        UpdateAssemblyPartNumber()

    End Sub

    Private Sub ConfigureNewSensorRow()

        ' Same steps as ConfigureNewRow except that no program code is loaded and no part number
        ' is rebuilt, so the line keeps the part number it already holds.
        BaseListPrice = ListPrice

        'Set up default qty of 1
        SetQty(1)

        'Set up row Id
        Row("AssemblyId") = Guid.NewGuid
        IsAccessory = False

        'Set up assembly row end values
        Pos = (Row.Table.Select("IsAccessory = False").Length + 1).ToString

        SetAccessoriesColumn()

    End Sub

    Private Sub ConfigureNewRetrofitRow(ByVal drCompetitor As DataRow)

        Dim listOfStrings As New List(Of String)

        BaseListPrice = ListPrice

        'Set up default qty of 1
        SetQty(1)

        'Set up row Id
        Row("AssemblyId") = Guid.NewGuid
        IsAccessory = False

        'Set up assembly row end values
        Pos = (Row.Table.Select("IsAccessory = False").Length + 1).ToString

        ' Retrofit lines take their accessories from the row's own ";"-separated
        ' RetrofitAccessoryList text rather than from the link tables, so only a non-empty list
        ' marks the line.
        If Not Row("RetrofitAccessoryList").ToString = String.Empty Then

            SetAccessoriesText()

            ' Without a competitor row the line is only marked as having accessories; nothing is
            ' added.
            If drCompetitor Is Nothing Then
                Exit Sub

            Else

                ' Water retrofits from any manufacturer other than "Dalvirix" get the listed
                ' accessories added automatically.
                If CInt(Row("RetrofitType")) = RetrofitType.Water AndAlso
                        (Not (drCompetitor("RetrofitManufacturerText").ToString = "Dalvirix")) Then
                    AutoAddRetrofitWaterAccessories(Me)

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reached only with a non-empty RetrofitAccessoryList, so GetRetrofitAccessories returns a
    ''' table. UpdateAccessoriesList then adds each listed part that is not already a child.
    ''' </summary>
    Private Sub AutoAddRetrofitWaterAccessories(ByVal sRow As ScheduleRow)

        Dim dt As DataTable
        Dim dr As DataRow
        Dim listOfAccessories As New List(Of DataRow)

        dt = GetRetrofitAccessories(sRow)

        For Each dr In dt.Rows
            listOfAccessories.Add(dr)
        Next

        UpdateAccessoriesList(listOfAccessories)

    End Sub

    ''' <summary>
    ''' Writes only when the table has the column, which lets one initializer serve schedule tables
    ''' with different column sets, such as the Water-only differential pressure fields.
    ''' </summary>
    Public Sub AddAppField(ByVal strColumnName As String, ByVal objValue As Object)

        If Not Row.Table.Columns.Contains(strColumnName) Then Exit Sub
        Row(strColumnName) = objValue

    End Sub

    Public Sub UpdateScheduleRowWithNewValveActuator(ByVal valveRow As DataRow,
                                       ByVal actuatorRow As DataRow,
                                       ByVal appParams As ValveApplicationParameters)

        ' Any missing argument leaves the row untouched.
        If valveRow Is Nothing OrElse actuatorRow Is Nothing OrElse appParams Is Nothing Then
            Exit Sub
        End If

        Dim col As DataColumn

        'Add all valid columns from both datarows, except for closeoffratiotext
        For Each col In Row.Table.Columns
            ' ListPrice is excluded from the valve copy, so the ElseIf takes it from the actuator
            ' row, matching the explicit actuator price used by InitializeValveAssembly.
            If valveRow.Table.Columns.Contains(col.ColumnName) AndAlso col.ColumnName <> "ActuatorValveCloseOffText" AndAlso col.ColumnName <> "ListPrice" Then
                Row(col.ColumnName) = valveRow(col.ColumnName)
            ElseIf actuatorRow.Table.Columns.Contains(col.ColumnName) Then
                Row(col.ColumnName) = actuatorRow(col.ColumnName)
            End If
        Next

        If CInt(valveRow("ValveBodyStyle").ToString) = ValveBodyStyle.PI6WCCV OrElse CInt(valveRow("ValveBodyStyle").ToString) = ValveBodyStyle.CCV6W Then
            Row("ActuatorValveCloseOffText") = ("") 'Must manually set to empty as actuator row holds valve = nothing
        End If
        Me.ValveRow = valveRow
        Me.ActuatorRow = actuatorRow
        ' The base is reset from the new actuator price, so the UpdatePrices call at the end adds
        ' surcharges to it rather than to the old total.
        BaseListPrice = ListPrice

        'Add In RowData for properties instead of indexes
        Row("AssemblyDatasheet") = DalvirixTable.ParseDatasheetColumn(SwDataRow.GetStringValue(Row, "AssemblyDatasheet"))

        AddAppField("Flow", appParams.Flow)
        AddAppField("FlowS2", appParams.FlowS2)
        AddAppField("RequiredFlow", appParams.Flow)
        AddAppField("RequiredFlowS2", appParams.FlowS2)
        AddAppField("DifferentialPressure", appParams.DifferentialPressure)
        AddAppField("DifferentialPressureS2", appParams.DifferentialPressureS2)
        AddAppField("InletPressure", appParams.InletPressure)
        AddAppField("OutletPressure", appParams.OutletPressure)
        AddAppField("RequiredCvKvs", appParams.CvKvs)
        AddAppField("RequiredCvKvsS2", appParams.CvKvsS2)
        AddAppField("MinDpv", appParams.MinDpv)
        AddAppField("MaxDpv", appParams.MaxDpv)
        AddAppField("MinDpv2", appParams.MinDpv2)
        AddAppField("PipeSize", appParams.PipeSize)
        AddAppField("Power", appParams.Power)
        AddAppField("DeltaTemp", appParams.DeltaTemp)
        If ScheduleName = ScheduleTableName.Water Then
            AddAppField("ActualDifferentialPressure", appParams.ActualDifferentialPressure)
            AddAppField("ActualDifferentialPressure60", appParams.ActualDifferentialPressure60)
        End If

        'Remove all accessories that are no longer valid
        RemoveAllAccessories()

        ' Children are cleared first, then setup code, program code, part number and prices are
        ' recomputed in that order, since each step reads what the previous one wrote.
        LoadSetupCode()

        LoadPCode()

        UpdateAssemblyPartNumber()

        UpdatePrices()

    End Sub

    ''' <summary>
    ''' Replaces the actuator data of an existing retrofit line while keeping its id, position and
    ''' quantity, then rebuilds its accessories and codes.
    ''' </summary>
    Public Sub UpdateScheduleRowWithNewRetrofitActuator(damperActuatorRetrofitRow As DataRow, parameters As RetrofitParameters)

        Dim col As DataColumn

        'Add all valid columns from datarow
        For Each col In Row.Table.Columns
            If damperActuatorRetrofitRow.Table.Columns.Contains(col.ColumnName) Then
                Row(col.ColumnName) = damperActuatorRetrofitRow(col.ColumnName)
            End If
        Next
        Row("ActuatorMfgPartNumber") = SwDataRow.GetStringValue(damperActuatorRetrofitRow, "MfgPartNumber")

        ActuatorRow = damperActuatorRetrofitRow

        ListPrice = SwDataRow.GetDoubleValue(damperActuatorRetrofitRow, "ListPrice")
        ' The base is reset from the new actuator before UpdatePrices runs below.
        BaseListPrice = ListPrice

        'Remove all accessories that are no longer valid
        Me.RemoveAllAccessories()
        ' All children are removed before SetAccessoriesColumn re-marks the line; a water
        ' retrofit's linkage child is re-created at the end.
        Me.LoadPCode()
        Me.SetAccessoriesColumn()
        Me.UpdateAssemblyPartNumber()
        Me.UpdatePrices()

        'Update with new retrofit data

        AddAppField("RetrofitManufacturer", parameters.Manufacturer)
        AddAppField("RetrofitModelNumber", parameters.ModelNumber)
        AddAppField("RetrofitValveType", parameters.ValveType)
        AddAppField("RetrofitValveTypeText", parameters.ValveTypeText)
        SetSizeForMetric(Row, "RetrofitValveSize", parameters.ValveSize, LookUpTableDictionary.FindLookUpTable("ValveRetrofitSize"), LookUpTableDictionary.FindLookUpTable("ValveRetrofitSizeMetric"))
        AddAppField("RetrofitValveCloseOff", parameters.ValveCloseOff)
        AddAppField("RetrofitValvePattern", parameters.ValvePattern)

        ' RetrofitType is read after the column copy above, so the retrofit row's own value
        ' decides whether a linkage child is added. The child's quantity follows the parent's
        ' current Qty.
        If Me.RetrofitType = RetrofitType.Water Then

            Dim dr As DataRow
            Dim r As ScheduleRow

            dr = Row.Table.NewRow

            r = New ScheduleRow(dr)
            r.IsAccessory = True
            r.RequiredAccessory = True

            'Add linkage accessory line
            dr("RowMfgPartNumber") = damperActuatorRetrofitRow("Linkage")
            dr("ParentAssembly") = AssemblyId
            dr("AccessoryDescription") = damperActuatorRetrofitRow("LinkageDescription")
            dr("RetrofitManufacturer") = parameters.Manufacturer
            dr("RetrofitModelNumber") = parameters.ModelNumber

            r.ListPrice = SwDataRow.GetDoubleValue(damperActuatorRetrofitRow, "LinkageListPrice")
            r.BaseListPrice = r.ListPrice
            r.NetPrice = SwDataRow.GetDoubleValue(dr, "ListPrice") * DalvirixGlobals.Current(ValveApplicationMode.Unknown)
            r.Pos = Pos & ".1"

            'Set quantity
            r.SetQty(Qty)

            dr("PartNumberType") = "MN"

            Row.Table.Rows.Add(dr)

        End If

    End Sub

    Public Sub SetQty(ByVal intQty As Integer)

        ' The quantity is written before UpdatePrices so that ExtendedPrice = NetPrice * Qty uses
        ' the new value.
        Qty = intQty
        UpdatePrices()

    End Sub

    Public Sub SetTag(ByVal strTag As String)

        ' Trims the text, stores it, then counts ";"-separated pieces. For example, "A;B;C" gives
        ' 3, "A;" gives 2 because the empty trailing piece counts, and "" gives 0. Prices are
        ' refreshed because any tag adds a surcharge.
        Dim arrTag As String()
        Dim intNumTags As Integer

        strTag = strTag.Trim
        Tag = strTag

        If strTag Is Nothing Then Exit Sub

        arrTag = strTag.Split(";"c)
        intNumTags = arrTag.Length
        If strTag = String.Empty Then intNumTags = 0
        NumTags = intNumTags

        UpdatePrices()

    End Sub

    Public Sub UpdatePrices()

        ' EU lines keep whatever prices their initializers wrote, because this method returns at
        ' once for that region.
        If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then Exit Sub

        ' A zero base means no price has been set, so every price is left as it is.
        If BaseListPrice = 0 Then
            Exit Sub
        End If

        'Set ListPrice
        ListPrice = BaseListPrice

        'Add price of pcode
        ListPrice += PCodePrice

        'Add Tag price if any
        If NumTags > 0 Then ListPrice += 10

        'Set net price
        NetPrice = ListPrice * DalvirixGlobals.Current(Application)

        'Set extended price
        ExtendedPrice = NetPrice * Qty

    End Sub

    ''' <summary>
    ''' Asks the database if a setup code exists for the current Valve/Actuator combination. If so, adds the requred columns to the current row - this is a one-shot routine
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadSetupCode()

        ' EU does nothing. AP marks a setup code as needed without querying. Other regions query
        ' ValveAssemblies for the valve and actuator pair, with single quotes in part numbers
        ' doubled so an apostrophe stays inside its SQL literal. Any match sets the selection
        ' placeholder, no match clears the code, and a Nothing result leaves both columns as they
        ' were.
        Dim strSql As String
        Dim strResult As String
        Dim dtSetup As DataTable

        If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then Exit Sub

        If DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
            'Dont inject any SQL for the AP region - dont let the end user choose the setup or the program code
            Row("SetupCode") = DalvirixTable.SelectText
            Row("HasSetupCodes") = True

        Else
            'Not AP Region

            'Set up sql
            strSql = String.Format("SELECT AssemblyMfgPartNumber, SetupCode FROM ValveAssemblies WHERE ValveMfgPartNumber = '{0}' AND ActuatorMfgPartNumber = '{1}' AND SetupCode IS NOT NULL", Replace(ValveMfgPartNumber, "'", "''"), Replace(ActuatorMfgPartNumber, "'", "''"))
            strResult = String.Empty

            'Run Sql
            dtSetup = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "Setup", strResult)

            If dtSetup Is Nothing Then Exit Sub

            If dtSetup.Rows.Count = 0 Then
                'No setup codes for this combination
                Row("SetupCode") = String.Empty
                Row("HasSetupCodes") = False
            Else
                Row("SetupCode") = DalvirixTable.SelectText
                Row("HasSetupCodes") = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' When the bundle quantity is above 1, the fixed prefix "2*" is put in front of the actuator
    ''' number for the lookup. For example, "ABC" with bundle 3 is queried as "2*ABC"; the prefix
    ''' does not follow the quantity.
    ''' </summary>
    Public Function GetPCodeSqlSelect() As String

        Dim strActuatorMfgPartNumber As String

        strActuatorMfgPartNumber = ActuatorMfgPartNumber
        If DamperBundleQty > 1 Then
            strActuatorMfgPartNumber = String.Concat("2*", strActuatorMfgPartNumber)
        End If
        Return GetPCodeSqlSelect(strActuatorMfgPartNumber, ScheduleName)

    End Function

    ''' <summary>
    ''' Builds the program code query for one actuator number, ordered by program code, with quotes
    ''' doubled as in the other queries.
    ''' </summary>
    Public Shared Function GetPCodeSqlSelect(strActuatorMfgPartNumber As String, intScheduleTableName As ScheduleTableName) As String

        Dim strSql As String

        strSql = ""

        strSql = String.Format("SELECT DISTINCT ProgramCodes.* FROM ProgramCodes INNER JOIN ProgramToActuators ON ProgramCodes.ProgramCode = ProgramToActuators.ProgramCode " &
                "WHERE ActuatorMfgPartNumber = '{0}' ", Replace(strActuatorMfgPartNumber, "'", "''"))

        ' Pressure-independent schedules only accept program codes whose Product text contains
        ' either of the two listed product names.
        If intScheduleTableName = ScheduleTableName.PressureIndependent Then
            strSql &= " AND (Product LIKE '%PICCV%' OR Product LIKE '%ePIV%')"
        End If

        strSql &= " ORDER BY ProgramCodes.ProgramCode"

        Return strSql

    End Function

    ''' <summary>
    ''' Sets the Setup and Program codes as appropriate
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadPCode()

        ' EU and AP return with PCode unchanged. Otherwise exactly one matching code is written
        ' directly, several codes set the selection placeholder and their count, and none clears
        ' the code and sets the count to 0.
        Dim strSql As String
        Dim strResult As String
        Dim dtCodes As DataTable
        Dim drPCode As DataRow

        If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then Exit Sub

        If DalvirixGlobals.Current.Region = DalvirixRegion.AP Then

            'Don't inject SQL code for the AP Region and don't add in a Program code - they won't configure a setup
            Exit Sub

        End If

        'Check for program code

        'Set up select sql
        strSql = GetPCodeSqlSelect()

        strResult = String.Empty

        'Run Sql
        dtCodes = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "ProgramCodes",
                                                                          strResult)

        'Populate P Code
        If dtCodes.Rows.Count > 0 Then
            If dtCodes.Rows.Count = 1 Then
                drPCode = dtCodes.Rows(0)
                Row("PCode") = drPCode("ProgramCode")
            Else
                'Enter choose program
                Row("PCode") = DalvirixTable.SelectText
                Row("PCodeCount") = dtCodes.Rows.Count
            End If
        Else
            Row("PCode") = String.Empty
            Row("PCodeCount") = 0
        End If

    End Sub

    Public Function IsG6OrG7Valve() As Boolean

        ' A case-sensitive prefix test on the valve part number; a valve number of Nothing would
        ' throw.
        Return (ValveMfgPartNumber.StartsWith("G6") OrElse ValveMfgPartNumber.StartsWith("G7"))

    End Function

    ''' <summary>
    ''' JackshaftOnly lines keep the part number set at initialization. An unresolved program code
    ''' shows the configure text and leaves the flag columns alone. Otherwise the number is built
    ''' from the actuator's market description and the program code, and the line is marked as a
    ''' type code.
    ''' </summary>
    Public Sub UpdateActuatorAssemblyPartNumber()

        Dim strTempPCode As String
        Dim strActuatorMarketDescription As String

        Select Case JackshaftConfiguration

            Case DamperJackshaft.Configuration.JackshaftOnly
                'Keep part number set above
                Exit Sub


            Case Else

                strTempPCode = PCode

                ' The actuator's MfgPartNumber is the fallback when it has no market description
                ' text.
                strActuatorMarketDescription = SwDataRow.GetStringValue(ActuatorRow, "ActuatorMarketDescription")
                If strActuatorMarketDescription = String.Empty Then
                    strActuatorMarketDescription = SwDataRow.GetStringValue(ActuatorRow, "MfgPartNumber")
                End If

                Select Case strTempPCode

                    ' While the program code is still the selection placeholder, the line shows
                    ' the configure text instead of a number.
                    Case Is = DalvirixTable.SelectText
                        RowMfgPartNumber = DalvirixTable.ConfigureSetup
                        Exit Sub

                    Case Else

                        ' A "?" in the description marks where the program code goes: "XYZ-?" with
                        ' "P1" gives "XYZ-P1", while "ABC" without "?" gives "ABCP1". An empty
                        ' program code leaves the description without the "?".
                        If strActuatorMarketDescription.Contains("?") Then
                            RowMfgPartNumber = strActuatorMarketDescription.Replace("?", strTempPCode)
                        Else
                            RowMfgPartNumber = strActuatorMarketDescription & strTempPCode
                        End If

                        ' An assembly jackshaft puts the jackshaft assembly prefix and "+" in
                        ' front of the built number.
                        If JackshaftConfiguration = DamperJackshaft.Configuration.Assembly Then
                            RowMfgPartNumber = DamperJackshaft.AssemblyPrefix & "+" & RowMfgPartNumber

                        End If

                End Select

        End Select

        ' Only a fully built actuator number reaches this point; the two earlier exits skip these
        ' flags.
        Row("PartNumberType") = "TC"
        Row("Typecode") = True
        Row("Materialnumber") = False
        Row("Marketdesctiption") = False

    End Sub

    Public Sub UpdateLaAssemblyPartNumber()

        ' Checks the valve first, so a line whose valve and actuator are both LA-only takes the
        ' valve number.
        If IsLaValvePart Then
            ' If valve_LAONLY is True then part number is the valve part number
            RowMfgPartNumber = ValveMfgPartNumber
        Else
            ' If valve_LAOnly is False then part number is the actuator part number
            RowMfgPartNumber = ActuatorMfgPartNumber
        End If

    End Sub


    ''' <summary>
    ''' Sets the assembly part number based on the current properties
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateValveAssemblyPartNumber()

        ' Either code still holding the selection placeholder shows the configure text. Otherwise
        ' the assembly number is looked up for the valve and actuator pair, the existing comments
        ' explain how one is chosen, and the flag columns are set from the zone check.
        Dim strTempSetupCode As String

        strTempSetupCode = SetupCode

        If strTempSetupCode = DalvirixTable.SelectText OrElse PCode = DalvirixTable.SelectText Then
            RowMfgPartNumber = DalvirixTable.ConfigureSetup

        Else

            Dim intSetupCodeId As Integer
            Dim strValveMfgPartNumber As String
            Dim strActuatorMfgPartNumber As String
            Dim blnIsZoneValve As Boolean
            Dim strSql As String
            Dim strResult As String
            Dim dtAssembly As DataTable
            Dim drAssembly As DataRow
            Dim strTempAssemblyMfgPartNumber As String

            intSetupCodeId = SwDataRow.GetIntegerValue(Row, "SetupCodeId")
            strValveMfgPartNumber = Row("ValveMfgPartNUmber").ToString
            strActuatorMfgPartNumber = Row("ActuatorMfgPartNumber").ToString

            ' Valve numbers starting with "ZONE" are flagged as material numbers instead of type
            ' codes.
            blnIsZoneValve = strValveMfgPartNumber.StartsWith("ZONE")

            ' Because the query is ordered by assembly number, the dialog's first and second
            ' choices are the first two numbers in sorted order.
            strSql = String.Format("SELECT DISTINCT AssemblyMfgPartNumber  FROM ValveAssemblies WHERE ValveMfgPartNumber = '{0}' AND ActuatorMfgPartNumber = '{1}' ORDER BY AssemblyMfgPartNumber", Replace(strValveMfgPartNumber, "'", "''"), Replace(strActuatorMfgPartNumber, "'", "''"))
            strResult = String.Empty

            'Run Sql
            dtAssembly = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "AssemblyTable",
                                                                                 strResult)
            drAssembly = Nothing

            ' When the combination has more than one assembly number the user is asked. Yes
            ' picks the second row in part-number order and any other answer picks the first.
            ' Only the first two rows can ever be chosen, and with no row the number stays empty.
            If dtAssembly.Rows.Count > 1 Then
                Dim frmMounting As New frmAssemblyMounting
                Dim dialogResult As DialogResult = frmMounting.ShowDialog()

                If dialogResult = System.Windows.Forms.DialogResult.Yes Then
                    drAssembly = dtAssembly.Rows(1)
                Else
                    drAssembly = dtAssembly.Rows(0)
                End If

            ElseIf dtAssembly.Rows.Count = 1 Then
                drAssembly = dtAssembly.Rows(0)
            End If

            strTempAssemblyMfgPartNumber = SwDataRow.GetStringValue(drAssembly, "AssemblyMfgPartNumber")

            ' In the EU only, an empty result for a valve whose number starts with "A6" falls back
            ' to the valve number itself.
            If strTempAssemblyMfgPartNumber = String.Empty AndAlso DalvirixGlobals.Current.Region = DalvirixRegion.EU Then

                If ValveMfgPartNumber.StartsWith("A6") Then

                    strTempAssemblyMfgPartNumber = ValveMfgPartNumber
                End If

            End If

            Row("PartNumberType") = "MN"

            Row("Typecode") = Not blnIsZoneValve
            Row("Materialnumber") = blnIsZoneValve
            Row("Marketdesctiption") = False

            RowMfgPartNumber = strTempAssemblyMfgPartNumber

        End If

    End Sub


    Public Sub UpdateAssemblyPartNumber()

        ' Damper and retrofit schedules always use the actuator builder, even when the LA-only
        ' flag is set; LA-only lines on other schedules come next, and everything else is treated
        ' as a valve assembly.
        If ScheduleName = ScheduleTableName.DamperActuator OrElse
            ScheduleName = ScheduleTableName.Retrofit Then
            'Act Only

            UpdateActuatorAssemblyPartNumber()

        ElseIf IsLaOnlyPart Then
            ' LA Only
            UpdateLaAssemblyPartNumber()
        Else
            'Assembly
            UpdateValveAssemblyPartNumber()
        End If

    End Sub

    ''' <summary>
    ''' Sets setup code information.
    ''' </summary>
    ''' <param name="intSetupCodeId"></param>
    ''' <param name="strSetupCode"></param>
    ''' <remarks></remarks>
    Public Sub SetSetupCode(ByVal intSetupCodeId As Integer, ByVal strSetupCode As String)

        ' Only stores the two values; the part number and prices are refreshed when
        ' UpdateAssemblyPartNumber and UpdatePrices run afterwards.
        Row("SetupCodeId") = intSetupCodeId
        Row("SetupCode") = strSetupCode

    End Sub


    ''' <summary>
    ''' Sets the datarow column that holds the accesories
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetAccessoriesColumn()

        ' Queries the link tables and marks the line only when at least one accessory matches;
        ' when none match, both columns are left as they were.
        If AccessoriesExists(ValveMfgPartNumber, ActuatorMfgPartNumber, ActuatorProductLine, Me) Then
            SetAccessoriesText()
        End If

    End Sub

    Public Sub SetAccessoriesText()

        ' Shows the accessory selection placeholder in the line's accessory column and sets
        ' HasAccessories, which the HasAccessories property reads back.
        Row("AccessoryMfgPartNumber") = DalvirixTable.SelectAccessoryText
        Row("HasAccessories") = True

    End Sub


    ''' <summary>
    ''' Returns a datatable containing the accessories for this row (assembly or retrofit).
    ''' </summary>
    ''' <param name="strValveMfgPartNumber"></param>
    ''' <param name="strActuatorMfgPartNumber"></param>
    ''' <param name="strActuatorProductLine"></param>
    ''' <param name="sRow"></param>
    ''' <param name="applicationMode"></param>
    ''' <param name="intRetrofitType"></param>
    ''' <param name="strRetrofitValveType"></param>
    ''' <param name="boolIncludeLaOnly"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetAccessories(ByVal strValveMfgPartNumber As String,
            ByVal strActuatorMfgPartNumber As String, ByVal strActuatorProductLine As String,
            sRow As ScheduleRow, Optional ByVal applicationMode As ScheduleTableName = ScheduleTableName.Unknown,
            Optional ByVal intRetrofitType As RetrofitType = RetrofitType.Unknown, Optional ByVal strRetrofitValveType As String = "", Optional ByVal boolIncludeLaOnly As Boolean = False) As DataTable

        ' Unions the accessories linked to the actuator, the valve and, through sRow's
        ' RowMfgPartNumber, a sensor. Only the sensor link fills the optional and recommended
        ' columns; the other two return empty text there. UNION drops exact duplicate rows, so one
        ' part can still appear twice when its optional or recommended values differ.
        Dim strSql As String
        Dim strResult As String
        Dim dtRows As DataTable
        Dim dv As DataView
        Dim boolIsWindows As Boolean

        strSql = String.Empty
        strResult = String.Empty

        boolIsWindows = DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows

        strSql = "SELECT Accessories.*, '' AS AccessoryOptional, '' AS AccessoryRecommended FROM Accessories INNER JOIN ActuatorToAccessories ON ActuatorToAccessories.AccessoryMfgPartNumber = Accessories.MfgPartNumber WHERE ActuatorMfgPartNumber = '" & Replace(strActuatorMfgPartNumber, "'", "''") & "' UNION " &
           "SELECT Accessories.*, '', '' FROM Accessories INNER JOIN ValveToAccessories ON ValveToAccessories.AccessoryMfgPartNumber = Accessories.MfgPartNumber WHERE ValveMfgPartNumber = '" & Replace(strValveMfgPartNumber, "'", "''") & "' UNION " &
           "SELECT Accessories.*, SensorToAccessories.AccessoryOptional, SensorToAccessories.AccessoryRecommended FROM Accessories INNER JOIN SensorToAccessories ON SensorToAccessories.AccessoryMfgPartNumber = Accessories.MfgPartNumber WHERE SensorMfgPartNumber = '" & Replace(sRow.RowMfgPartNumber.ToString(), "'", "''") & "'"

        dtRows = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "Accessories",
                                                                                 strResult)
        dv = New DataView(dtRows)

        ' Rows flagged LAOnly are dropped unless the caller asks to include them; ToTable then
        ' returns a separate table holding only the rows the view keeps.
        If Not boolIncludeLaOnly Then
            dv.RowFilter = "LAOnly = False"
        End If

        Return dv.ToTable

    End Function

    ''' <summary>
    ''' Turns the row's ";"-separated RetrofitAccessoryList into an IN list, e.g. "A;B" becomes
    ''' ('A','B'), with quotes doubled. An empty list returns Nothing, and callers must handle that.
    ''' </summary>
    Public Shared Function GetRetrofitAccessories(sRow As ScheduleRow) As DataTable

        Dim strSql As String
        Dim strResult As String
        Dim strRetrofitAccessoryList As String
        Dim strWhereIn As String
        Dim slList As List(Of String)
        Dim dtRows As DataTable
        Dim dv As DataView

        strSql = String.Empty
        strResult = String.Empty

        strRetrofitAccessoryList = sRow.Row("RetrofitAccessoryList").ToString

        If strRetrofitAccessoryList = String.Empty Then
            Return Nothing
        End If

        strWhereIn = String.Empty

        slList = SwString.StrSplitToList(strRetrofitAccessoryList, ";")
        For Each s As String In slList
            If strWhereIn = String.Empty Then
                strWhereIn = "('" & Replace(s, "'", "''") & "'"
            Else
                strWhereIn = strWhereIn & ",'" & Replace(s, "'", "''") & "'"
            End If
        Next

        strWhereIn = strWhereIn & ")"

        strSql = "SELECT * FROM Accessories WHERE MfgPartNumber IN " & strWhereIn

        dtRows = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "Accessories", strResult)
        dv = New DataView(dtRows)

        Return dv.ToTable

    End Function

    ''' <summary>
    ''' Same lookup as GetRetrofitAccessories but read from a bare DataRow, for callers that have
    ''' not wrapped the row.
    ''' </summary>
    Public Shared Function GetRetrofitAccessoriesWithoutRow(rowRetrofit As DataRow) As DataTable

        Dim strSql As String
        Dim strResult As String
        Dim strRetrofitAccessoryList As String
        Dim strWhereIn As String
        Dim slList As List(Of String)
        Dim dtRows As DataTable
        Dim dv As DataView

        strSql = String.Empty
        strResult = String.Empty

        strRetrofitAccessoryList = rowRetrofit("RetrofitAccessoryList").ToString

        If strRetrofitAccessoryList = String.Empty Then
            Return Nothing
        End If

        strWhereIn = String.Empty

        slList = SwString.StrSplitToList(strRetrofitAccessoryList, ";")
        For Each s As String In slList
            If strWhereIn = String.Empty Then
                strWhereIn = "('" & Replace(s, "'", "''") & "'"
            Else
                strWhereIn = strWhereIn & ",'" & Replace(s, "'", "''") & "'"
            End If
        Next

        strWhereIn = strWhereIn & ")"

        strSql = "SELECT * FROM Accessories WHERE MfgPartNumber IN " & strWhereIn

        dtRows = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "Accessories", strResult)
        dv = New DataView(dtRows)

        Return dv.ToTable

    End Function

    ''' <summary>
    ''' Returns True if the accessory table has a matching record.
    ''' </summary>
    ''' <param name="strValveMfgPartNumber"></param>
    ''' <param name="strActuatorMfgPartNumber"></param>
    ''' <param name="strActuatorProductLine"></param>
    ''' <param name="sRow"></param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Shared Function AccessoriesExists(ByVal strValveMfgPartNumber As String,
        ByVal strActuatorMfgPartNumber As String,
        ByVal strActuatorProductLine As String,
        sRow As ScheduleRow) As Boolean

        'Following function calls new function with unknown values so that we avoid breaking functionality

        Dim intScheduleTable As ScheduleTableName

        ' The schedule name comes from the wrapped row's table, and Water is used when no row is
        ' given.
        intScheduleTable = ScheduleTableName.Water
        If Not sRow Is Nothing Then intScheduleTable = sRow.ScheduleName

        Return AccessoriesExists(strValveMfgPartNumber,
        strActuatorMfgPartNumber,
            strActuatorProductLine, sRow, intScheduleTable)

    End Function

    ''' <summary>
    ''' Returns True if the accessory table has a matching record.
    ''' </summary>
    ''' <param name="strValveMfgPartNumber"></param>
    ''' <param name="strActuatorMfgPartNumber"></param>
    ''' <param name="strActuatorProductLine"></param>
    ''' <param name="sRow"></param>
    ''' <param name="intScheduleTable"></param>
    ''' <param name="intRetrofitType"></param>
    ''' <param name="strRetrofitValveType"></param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Shared Function AccessoriesExists(ByVal strValveMfgPartNumber As String,
        ByVal strActuatorMfgPartNumber As String, ByVal strActuatorProductLine As String,
        sRow As ScheduleRow, intScheduleTable As ScheduleTableName,
        Optional ByVal intRetrofitType As RetrofitType = RetrofitType.Unknown,
        Optional ByVal strRetrofitValveType As String = "") As Boolean

        Dim dt As DataTable

        dt = GetAccessories(strValveMfgPartNumber, strActuatorMfgPartNumber, strActuatorProductLine, sRow, intScheduleTable, intRetrofitType, strRetrofitValveType)

        ' True when at least one accessory row comes back; a Nothing table counts as none.
        If dt Is Nothing Then Return False

        Return dt.Rows.Count > 0

    End Function


    ''' <summary>
    ''' Returns the accessories for this row.
    ''' </summary>
    ''' <returns>a list of accesories.</returns>
    ''' <remarks></remarks>
    Public Function GetCurrentAccessories() As ScheduleRowList

        Dim dta As DataTable
        Dim drs() As DataRow
        Dim dr As DataRow
        Dim sRowArray As ScheduleRowList

        dta = Row.Table
        ' Children are found by ParentAssembly alone, in the order Select returns them, not sorted
        ' by position. Each is wrapped in a new ScheduleRow over the same DataRow.
        drs = dta.Select("ParentAssembly = '" & AssemblyId.ToString & "'")

        sRowArray = New ScheduleRowList

        For Each dr In drs

            sRowArray.Add(New ScheduleRow(dr))
        Next

        Return sRowArray

    End Function

    ''' <summary>
    ''' Updates the accessories datatable for this row.
    ''' </summary>
    ''' <param name="listAccessories"></param>
    ''' <remarks></remarks>
    Public Sub UpdateAccessoriesList(ByVal listAccessories As List(Of DataRow))

        ' Makes the children match the given accessory rows by part number. Example: children A, B
        ' (required) and C with a new list of A and D remove C, keep B and add D. Removal runs
        ' first and renumbers A and B as N.1 and N.2, so D becomes N.3.
        Dim sRowList As ScheduleRowList
        Dim dr As DataRow
        Dim listDeletedAccessories As List(Of String)

        listDeletedAccessories = New List(Of String)

        sRowList = GetCurrentAccessories()

        'Remove all current accessories that are missing from the list
        For Each sR In sRowList

            'Skip required accessories (ie deal with manually by removing parent row)
            If sR.RequiredAccessory Then Continue For

            ' Required children are never pruned here, even when missing from the list.
            Dim strPartNumber As String
            Dim blnFound As Boolean

            strPartNumber = sR.RowMfgPartNumber
            blnFound = False

            For Each dr In listAccessories
                If strPartNumber = SwDataRow.GetStringValue(dr, "MfgPartNumber") Then

                    'Found it
                    blnFound = True
                    Exit For

                End If
            Next

            If Not blnFound Then

                'Not in list of accessories - remove it
                listDeletedAccessories.Add(strPartNumber)

            End If


        Next

        ' A listed part already present as any child, required or not, is not added again.
        Dim listNewAccessories As List(Of DataRow)

        listNewAccessories = New List(Of DataRow)

        'Add all new accessories
        For Each dr In listAccessories

            Dim blnFound As Boolean
            Dim sR As ScheduleRow

            blnFound = False

            For Each sR In sRowList
                If sR.RowMfgPartNumber = SwDataRow.GetStringValue(dr, "MfgPartNumber") Then

                    'Found it
                    blnFound = True
                    Exit For

                End If

            Next

            If Not blnFound Then
                listNewAccessories.Add(dr)
            End If

        Next

        RemoveAccessories(listDeletedAccessories)
        AddAccessories(listNewAccessories)

    End Sub

    ''' <summary>
    ''' Remove all Accessory rows from the associated assembly.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveAllAccessories()

        ' Removes every child of this line, required ones included; the Update methods call it
        ' before rebuilding children.
        Dim drs() As DataRow
        Dim dr As DataRow

        drs = Row.Table.Select("ParentAssembly = '" & AssemblyId.ToString & "'")
        For Each dr In drs
            Row.Table.Rows.Remove(dr)
        Next

    End Sub

    ''' <summary>
    ''' Removes rows from the schedule table matching this parent assemblyid and the list of accessories to be deleted.
    ''' </summary>
    ''' <param name="listDeletedAccessories"></param>
    ''' <remarks></remarks>
    Private Sub RemoveAccessories(ByVal listDeletedAccessories As List(Of String))

        Dim strWhereIn As String
        Dim drs() As DataRow
        Dim dr As DataRow

        ' An empty list returns before any select, so an empty IN list is never built.
        If listDeletedAccessories.Count = 0 Then Exit Sub

        strWhereIn = String.Empty
        For Each strPartNumber As String In listDeletedAccessories
            If strWhereIn <> String.Empty Then
                strWhereIn = strWhereIn & ", "
            End If
            strWhereIn = strWhereIn & "'" & strPartNumber & "'"

        Next

        ' Only this line's children with a listed part number are removed; the remaining children
        ' are then renumbered so their positions stay consecutive.
        drs = Row.Table.Select("ParentAssembly = '" & AssemblyId.ToString & "' AND RowMfgPartNumber IN (" & strWhereIn & ")")
        For Each dr In drs
            Row.Table.Rows.Remove(dr)
        Next

        'Renumber rows
        RenumberAccessories()


    End Sub

    ''' <summary>
    ''' Add new accessory rows
    ''' </summary>
    ''' <param name="listNewAccessories"></param>
    ''' <remarks></remarks>
    Public Sub AddAccessories(ByVal listNewAccessories As List(Of DataRow), Optional ByVal listQty As List(Of Integer) = Nothing)

        ' Appends children after the existing ones, numbered from the current child count plus 1,
        ' each linked to this AssemblyId. Quantities default to 1, follow the valve pattern for EU
        ' pipe connectors, and are overridden by listQty at the same index when that list is
        ' given.
        Dim intPos As Integer
        Dim i As Integer
        Dim dr As DataRow

        'Return if no accessories to add
        If listNewAccessories.Count = 0 Then Exit Sub

        ' With two children already present, the first new child becomes "N.3".
        intPos = GetCurrentAccessories.Count + 1

        For i = 0 To listNewAccessories.Count - 1

            dr = listNewAccessories(i)

            Dim drNewRow As DataRow
            Dim nrow As ScheduleRow
            Dim intQty As Integer

            drNewRow = Row.Table.NewRow
            nrow = New ScheduleRow(drNewRow)
            drNewRow("IsAccessory") = True
            drNewRow("RowMfgPartNumber") = dr("MfgPartNumber")
            drNewRow("ParentAssembly") = AssemblyId
            nrow.Pos = Pos & "." & intPos
            drNewRow("PartNumberType") = "MN"

            'Default quantity for pipe connectors
            intQty = 1
            ' In the EU, a pipe connector takes its quantity from the first of the digits 2, 3 and
            ' 6 found in that order in the valve's pattern text. Text with a "3" but no "2" gives
            ' 3, and empty text keeps 1.
            If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
                If SwDataRow.GetStringValue(dr, "DescriptionEN").ToLower.Contains("pipe connector") Then
                    Dim strValvePattern As String
                    strValvePattern = SwDataRow.GetStringValue(ValveRow, "ValvePatternText")
                    If Not strValvePattern = String.Empty Then
                        If strValvePattern.Contains("2") Then
                            intQty = 2
                        ElseIf strValvePattern.Contains("3") Then
                            intQty = 3
                        ElseIf strValvePattern.Contains("6") Then
                            intQty = 6
                        End If
                    End If
                End If
            End If

            ' Explicit quantities replace the defaults by index, so listQty needs at least as many
            ' entries as the accessory list.
            If listQty IsNot Nothing Then intQty = listQty(i)

            nrow.SetQty(intQty)

            intPos = intPos + 1

            ' The row is filled through its wrapper before being added, so each child enters the
            ' table already complete.
            Row.Table.Rows.Add(drNewRow)

        Next

    End Sub

    ''' <summary>
    ''' Renumber pos numbers for accessories
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RenumberAccessories()

        ' Sorts this line's children by PosNumeric and renumbers them 1 to n, keeping their
        ' relative order: children at 4.1, 4.3 and 4.7 become 4.1, 4.2 and 4.3. The Pos setter
        ' updates PosNumeric as each one is rewritten.
        Dim dv As New DataView(Row.Table)
        Dim drv As DataRowView
        Dim intPos As Integer
        Dim sRow As ScheduleRow

        'Renumber accessories
        dv.RowFilter = "ParentAssembly = '" & AssemblyId.ToString & "'"
        dv.Sort = "PosNumeric"

        intPos = 1

        For Each drv In dv
            sRow = New ScheduleRow(drv.Row)
            sRow.Pos = Pos & "." & intPos
            intPos = intPos + 1
        Next


    End Sub


    ''' <summary>
    ''' Removes all accessories associated with this row from the datatable.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveAccessories()

        ' Removes every child of this line, as RemoveAllAccessories does, without renumbering
        ' anything.
        Dim drs() As DataRow
        Dim dr As DataRow

        drs = Row.Table.Select("ParentAssembly = '" & AssemblyId.ToString & "'")
        For Each dr In drs
            Row.Table.Rows.Remove(dr)
        Next

    End Sub

    ''' <summary>
    ''' Given an accessory row, returns the ScheduleRow for the parent row.
    ''' Returns Nothing if no parent is found.
    ''' </summary>
    ''' <param name="sRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetParentRow(ByVal sRow As ScheduleRow) As ScheduleRow
        ' Looks up the row whose AssemblyId equals this row's ParentAssembly text and returns a
        ' wrapper over the first match, or Nothing when none exists.
        Dim drs() As DataRow

        drs = sRow.Row.Table.Select("AssemblyId = '" & sRow.ParentAssembly & "'")

        If drs.Length = 0 Then Return Nothing

        Return New ScheduleRow(drs(0))

    End Function

    ''' <summary>
    ''' Removes this row from the datatable.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Delete()
        ' After removal Row is Nothing, so any later property call on this wrapper fails; children
        ' of this line stay in the table unless they were removed first.
        Row.Table.Rows.Remove(Row)
        Row = Nothing
    End Sub

#End Region

End Class
