' Declares the controls and per-instance state of a part-selection user control built on
' DalvirixPartSelector. The controls form a hose-size block, four repeated component blocks with
' end-type combo boxes and port and extension check boxes, per-component enable check boxes, valve
' type, part-number and flow-range pickers, and supply, bypass and return group boxes. Private
' fields hold five PipingPackageComponent slots, flow limits, two ratios, two DataTables and the
' current size, style, pattern and part-number choices.
Imports System
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data
Imports System.Math

Imports Aldenor.Data.SQL
Imports Aldenor.Dalvirix.Data.SQL.Actuator.Part
Imports Aldenor.Dalvirix.Data.SQL.Valve.Part
Imports Aldenor.Dalvirix.Data.SQL.Piping.Part
Imports Aldenor.Dalvirix.Data.SQL.Kit.Part
Imports Newtonsoft.Json
Imports System.IO.Path

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class uctPipingPackagePartSelector
    Inherits Aldenor.Dalvirix.DalvirixPartSelector

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared Friend WithEvents so that methods of this class can attach to their events with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents lblHoseSize As System.Windows.Forms.Label
    Friend WithEvents cbxSizeHoses As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Group box numbers run one ahead of the label suffixes declared beside them. GroupBox5 sits
    ''' with lblBodyEnd4 and lblTailEnd4, GroupBox4 with the 3 labels, and GroupBox2 with the
    ''' unsuffixed ones, so pair controls by the component word in their names.
    ''' </summary>
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTailEnd4 As System.Windows.Forms.Label
    Friend WithEvents lblBodyEnd4 As System.Windows.Forms.Label
    Friend WithEvents cbxTailEndUnion As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBodyEndUnion As System.Windows.Forms.ComboBox
    Friend WithEvents chkUnionPtPort As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnionExtensions As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each of the four blocks repeats one shape: a group box, body-end and tail-end labels,
    ''' body-end and tail-end combo boxes, and port and extension check boxes.
    ''' </summary>
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTailEnd3 As System.Windows.Forms.Label
    Friend WithEvents lblBodyEnd3 As System.Windows.Forms.Label
    Friend WithEvents cbxTailEndMbv As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBodyEndMbv As System.Windows.Forms.ComboBox
    Friend WithEvents chkMbvPtPort As System.Windows.Forms.CheckBox
    Friend WithEvents chkMbvExtensions As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTailEnd2 As System.Windows.Forms.Label
    Friend WithEvents lblBodyEnd2 As System.Windows.Forms.Label
    Friend WithEvents cbxTailEndStrainer As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBodyEndStrainer As System.Windows.Forms.ComboBox
    Friend WithEvents chkStrainerPtPort As System.Windows.Forms.CheckBox
    Friend WithEvents chkStrainerExtensions As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTailEnd As System.Windows.Forms.Label
    Friend WithEvents lblBodyEnd As System.Windows.Forms.Label
    Friend WithEvents cbxTailEndIsolationValve As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBodyEndIsolationValve As System.Windows.Forms.ComboBox
    Friend WithEvents chkIsolationValvePtPort As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsolationValveExtensions As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Five enable check boxes: four share a component word with the blocks above, and chkHoses
    ''' shares one with the hose-size combo box.
    ''' </summary>
    Friend WithEvents chkUnion As System.Windows.Forms.CheckBox
    Friend WithEvents chkMBV As System.Windows.Forms.CheckBox
    Friend WithEvents chkStrainer As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsolationValve As System.Windows.Forms.CheckBox
    Friend WithEvents chkHoses As System.Windows.Forms.CheckBox
    Friend WithEvents cbxValveType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPipingValveType As System.Windows.Forms.Label
    Friend WithEvents cbxValvePrdNumber As System.Windows.Forms.ComboBox
    Friend WithEvents lblPipingValveModelNumber As System.Windows.Forms.Label
    Friend WithEvents lblMbvRange As System.Windows.Forms.Label
    Friend WithEvents cbxMbvGpmRange As System.Windows.Forms.ComboBox
    Friend WithEvents pnlHidePackageSelection As System.Windows.Forms.Panel
    ''' <summary>
    ''' Three group boxes whose names match the supply, bypass and return sides of the package.
    ''' </summary>
    Friend WithEvents grpSupply As System.Windows.Forms.GroupBox
    Friend WithEvents grpBypass As System.Windows.Forms.GroupBox
    Friend WithEvents grpReturn As System.Windows.Forms.GroupBox
    Friend WithEvents lblViewImagePdf As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grpHoses As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lnkStandardParts As LinkLabel
    Friend WithEvents txtOrderDisclaimer As TextBox

    ''' <summary>
    ''' Dim at class level makes these fields Private. Until they are assigned, object fields are
    ''' Nothing, numeric fields are 0 and Boolean fields are False. The component slots are numbered
    ''' 1, 2, 3, 8 and 9, so the suffixes are not a contiguous index.
    ''' </summary>
    Dim mvarBox1 As PipingPackageComponent
    Dim mvarBox2 As PipingPackageComponent
    Dim mvarBox3 As PipingPackageComponent
    Dim mvarBox8 As PipingPackageComponent
    Dim mvarBox9 As PipingPackageComponent
    ''' <summary>
    ''' Both flow limits start at 0, so a bound taken from them before they are set would be zero on
    ''' both sides.
    ''' </summary>
    Dim mvarGPMmax As Double
    Dim mvarGPMmin As Double
    Dim mvarHRatio As Double
    ''' <summary>
    ''' Both tables start as Nothing, and reading rows from either before it is assigned raises a
    ''' NullReferenceException.
    ''' </summary>
    Dim mvarMbvVenturiDataTable As DataTable
    Dim mvarPipingPartsDataTable As DataTable
    ''' <summary>
    ''' The size, style and pattern choices are Integers and start at 0.
    ''' </summary>
    Dim mvarSelectedCoilCoupleSize As Integer
    Dim mvarSelectedCoilSize As Integer
    Dim mvarSelectedPackageType As ValvePackages
    Dim mvarSelectedRunOutPipeSize As Integer
    Dim mvarSelectedRunOutPipeCoupleSize As Integer
    Dim mvarSelectedValveBodySize As Integer
    Dim mvarSelectedValveBodyStyle As Integer
    ''' <summary>
    ''' This part-number string, like the location and type strings below, starts as Nothing rather
    ''' than an empty string.
    ''' </summary>
    Dim mvarSelectedValveMfgPtNumber As String
    Dim mvarSelectedValvePattern As Integer
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Dim mvarSkipImageBuild As Boolean
    Dim mvarValveLocation As String
    Dim mvarValveType As String
    Dim mvarWithHoses As Boolean
    Dim mvarWRatio As Double
End Class
