Imports System.Data
Imports Newtonsoft.Json.Linq
Imports System.Web

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class uctWaterAssemblyPartSelectionV3
    Inherits DalvirixPartSelector

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a new control to one of
    ''' these fields moves the Handles bindings from the old control to the new one, and assigning
    ''' Nothing removes them. Replacing a control without going through the field leaves its events
    ''' unhandled.
    ''' </summary>
    Friend WithEvents btnUpdateSchedule As Button
    ''' <summary>
    ''' Friend scope lets any code in the same assembly read or reassign these controls, so removing
    ''' or renaming one can break callers outside this class. Each field holds Nothing until it is
    ''' assigned, so using a control before then raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents cbxSafetyFunction As ComboBox
    Friend WithEvents lblSafetyFunction As Label
    Friend WithEvents btnAddToSchedule As Button
    Friend WithEvents cbxCloseOff As ComboBox
    Friend WithEvents lblCloseOff As Label
    Friend WithEvents cbxRunningTime As ComboBox
    Friend WithEvents lblRunningTime As Label
    Friend WithEvents cbxActuatorSignalRange As ComboBox
    Friend WithEvents lblControlType As Label
    Friend WithEvents cbxAuxSwitch As ComboBox
    Friend WithEvents lblAuxillarySwitch As Label
    Friend WithEvents cbxPowerSource As ComboBox
    Friend WithEvents lblNominalVoltage As Label
    Friend WithEvents lblOutletPressureUnits As Label
    Friend WithEvents txtOutletPressure As TextBox
    Friend WithEvents lblOutletPressure As Label
    Friend WithEvents lblFlowUnits As Label
    Friend WithEvents lblCvUnits As Label
    Friend WithEvents lblDiffPressureUnits As Label
    Friend WithEvents btnCalcFlow As Button
    Friend WithEvents txtCv As TextBox
    Friend WithEvents txtDiffPressure As TextBox
    Friend WithEvents txtFlow As TextBox
    Friend WithEvents lblDifferentialPressure As Label
    Friend WithEvents lblFlow As Label
    Friend WithEvents cbxMedium As ComboBox
    Friend WithEvents lblMedium As Label
    Friend WithEvents btnClearForm As Button
    Friend WithEvents btnClearActuatorSelection As Button
    Friend WithEvents grpValveTypes As GroupBox
    ''' <summary>
    ''' The fully qualified System.Windows.Forms.Label here, also used for lblEffectiveDpv and
    ''' lblEffectiveDpvS2, resolves the same way whatever imports are in effect. The plain Label on
    ''' the other fields depends on those imports to resolve.
    ''' </summary>
    Friend WithEvents lblValveTypes As System.Windows.Forms.Label
    Friend WithEvents cbxPattern As ComboBox
    Friend WithEvents lblPattern As Label
    Friend WithEvents cbxApplication As ComboBox
    Friend WithEvents lblApplication As Label
    Friend WithEvents grpApplicationParameters As GroupBox
    Friend WithEvents lblApplicationParameters As Label
    Friend WithEvents btnCalcDifferentialPressure As Button
    ''' <summary>
    ''' btnCalcFlow, btnCalcFlow2 and btnCalcFlowS2 are three separate fields. A Handles clause that
    ''' names one of them binds only that button, so each button needs its own entry in a Handles
    ''' list.
    ''' </summary>
    Friend WithEvents btnCalcFlow2 As Button
    Friend WithEvents grpActuatorSelection As GroupBox
    Friend WithEvents lblActuatorSelection As Label
    Friend WithEvents cbxBodyRating As ComboBox
    Friend WithEvents lblBodyRating As Label
    Friend WithEvents cbxMaxTemp As ComboBox
    Friend WithEvents lblMaxTemp As Label
    Friend WithEvents lblBodySize As Label
    Friend WithEvents btnClearValveSelection As Button
    Friend WithEvents cbxConnection As ComboBox
    Friend WithEvents cbxBodySize As ComboBox
    Friend WithEvents lblValveConnection As Label
    Friend WithEvents lblLeakageRate As Label
    Friend WithEvents lblValveSelection As Label
    Friend WithEvents cbxLeakageRate As ComboBox
    Friend WithEvents grpValveSelection As GroupBox
    Friend WithEvents dgvValvesGroup As DalvirixDataGridView
    ''' <summary>
    ''' A column object can sit in only one grid's Columns collection at a time. These dgc fields
    ''' must be removed from one grid before they are added to another; otherwise WinForms throws an
    ''' InvalidOperationException.
    ''' </summary>
    Friend WithEvents dgcValveType As DataGridViewTextBoxColumn
    Friend WithEvents dgcPattern As DataGridViewTextBoxColumn
    Friend WithEvents dgcBodyRating As DataGridViewTextBoxColumn
    Friend WithEvents dgcBodyFlangePN As DataGridViewTextBoxColumn
    Friend WithEvents dgcMaxTemp As DataGridViewTextBoxColumn
    Friend WithEvents dgcTrim As DataGridViewTextBoxColumn
    ''' <summary>
    ''' dgvValvesGroup, dgvValvesEffectiveDpv, dgvValves, dgvActuators and dgvValvesEffectiveDpvS2
    ''' are typed DalvirixDataGridView rather than the stock DataGridView. Handles clauses on them
    ''' can bind only to events that this type exposes.
    ''' </summary>
    Friend WithEvents dgvValvesEffectiveDpv As DalvirixDataGridView
    Friend WithEvents btnNextValveColumn As Button
    Friend WithEvents btnPreviousValveColumn As Button
    Friend WithEvents dgvValves As DalvirixDataGridView
    Friend WithEvents lblCondRecommendedKey As Label
    Friend WithEvents lblRecommendedKey As Label
    Friend WithEvents pnlRecommendedColor As Panel
    Friend WithEvents pnlCondRecommendedColor As Panel
    Friend WithEvents lblEffectiveDpv As System.Windows.Forms.Label
    ''' <summary>
    ''' The S2 fields match txtCv, txtFlow, txtDiffPressure, cbxMedium, btnCalcFlow and their unit
    ''' and caption labels one for one by type. Keep the two sets matched when a control is added or
    ''' retyped in either set.
    ''' </summary>
    Friend WithEvents btnCalcFlowS2 As Button
    Friend WithEvents lblFlowUnitsS2 As Label
    Friend WithEvents cbxMediumS2 As ComboBox
    Friend WithEvents lblCvUnitsS2 As Label
    Friend WithEvents lblMediumS2 As Label
    Friend WithEvents lblDiffPressureUnitsS2 As Label
    Friend WithEvents lblFlowS2 As Label
    Friend WithEvents lblDifferentialPressureS2 As Label
    Friend WithEvents txtCvS2 As TextBox
    Friend WithEvents txtFlowS2 As TextBox
    Friend WithEvents txtDiffPressureS2 As TextBox
    Friend WithEvents lblSequence2 As Label
    Friend WithEvents lblSequence1 As Label
    Friend WithEvents dgvActuators As DalvirixDataGridView
    ''' <summary>
    ''' The fourteen numbered columns have no descriptive names. Find the one to change by its field
    ''' reference rather than by guessing from its number.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents lblEffectiveDpvS2 As System.Windows.Forms.Label
    Friend WithEvents dgvValvesEffectiveDpvS2 As DalvirixDataGridView
    Friend WithEvents btnAddAssemblyManually As Button
    Friend WithEvents cbxPressureUnits As ComboBox
    Friend WithEvents cbxFlowUnits As ComboBox
    Friend WithEvents lblBodyRatingPn As Label
    Friend WithEvents cbxBodyRatingPn As ComboBox
    Friend WithEvents cbxOperatingMode As ComboBox
    Friend WithEvents lblOperatingMode As Label
    ''' <summary>
    ''' dgcActuatorPartNumber is typed DataGridViewPdfColumn, unlike the DataGridViewTextBoxColumn
    ''' fields around it. A DirectCast of every column in its grid to DataGridViewTextBoxColumn
    ''' raises an InvalidCastException on this column.
    ''' </summary>
    Friend WithEvents dgcActuatorPartNumber As DataGridViewPdfColumn
    Friend WithEvents dgcPowerSourceFlags As DataGridViewTextBoxColumn
    Friend WithEvents dgcControlType As DataGridViewTextBoxColumn
    Friend WithEvents dgcActuatorTorqueForce As DataGridViewTextBoxColumn
    Friend WithEvents dgcActuatorRunningTime As DataGridViewTextBoxColumn
    Friend WithEvents dgcProtection As DataGridViewTextBoxColumn
    Friend WithEvents dgcSafetyPosition As DataGridViewTextBoxColumn
    Friend WithEvents dgcActuatorAuxSwitches As DataGridViewTextBoxColumn
    Friend WithEvents dgcActuatorClosingPressure As DataGridViewTextBoxColumn

#Region "Constants"
    ''' <summary>
    ''' A Const cannot change at run time. Editing a value here changes every comparison in this
    ''' class that uses it.
    ''' </summary>
    Private Const PRESSUREINDEPENDENTVALUE As Integer = 2
    ''' <summary>
    ''' The values 2 and 4 share no bits. For example, 2 Or 4 gives 6, and 6 And 4 gives back 4.
    ''' That separation holds only while both constants stay distinct powers of two, so keep this in
    ''' mind before changing either value.
    ''' </summary>
    Private Const SHUTOFFVALVEVALUE As Integer = 4
#End Region

#Region "Class Level Properties"
#End Region
#Region "Class Level Properties For Pre-Selection"
    ''' <summary>
    ''' As an Integer field, it starts at 0 when the control is constructed and can hold values up
    ''' to Integer.MaxValue. With the default checked arithmetic, going past that limit throws an
    ''' OverflowException. The spelling Presure must match at every use.
    ''' </summary>
    Private PresureIndependentSelectedCount As Integer
    ''' <summary>
    ''' This field is not declared WithEvents, so no Handles clause can bind to its events. Any Tick
    ''' handler must be attached with AddHandler and detached with RemoveHandler when the timer is
    ''' replaced or disposed.
    ''' </summary>
    Dim mvarCvInputChangedTimer As Timer
#End Region

End Class
