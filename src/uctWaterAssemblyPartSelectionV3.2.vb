' Holds the state and cleanup for a part-selection user control derived from DalvirixPartSelector.
' Boolean flags, a counter and string fields all start cleared, and string-keyed collections hold
' valve and actuator combo boxes. The constructor builds the designer layout, and Dispose releases
' the designer component list before the base control.
Imports System.ComponentModel
Imports Aldenor.Public
Imports Aldenor.Core.BAS
Imports Aldenor.Core.BO
Imports Aldenor.Export
Imports Aldenor.Public.ExtensionMethods


Imports AldenorComponents.Generic
Imports AldenorComponents.File
Imports AldenorComponents.Report
Imports AldenorComponents.WaterCalculator

Partial Public Class uctWaterAssemblyPartSelectionV3
    Inherits DalvirixPartSelector

#Region " Private "
    Private ButterflyControlSelected As Boolean = False
    Private ButterflyShutOffSelected As Boolean = False

    Private CountOfSelectedValveTypes As Integer = 0

    Private GlobeValveTypeSelected As Boolean = False
    Private SixWayCcvTypeSelected As Boolean = False
    Private Pi6wccvTypeSelected As Boolean = False
    Private PiqcvTypeSelected As Boolean = False
    Private PiflvTypeSelected As Boolean = False
    Private PiccvTypeSelected As Boolean = False
    Private boolIgnoreIndexChanged As Boolean = False

    Private mvarCvInputChangedType As String = String.Empty
    Private mvarCvInputChanged As Boolean = False
    Private IgnoreValveSelectionChanged As Boolean = False

    Private mvarPreviouslySelectedActuator As String = String.Empty
#End Region

#Region " Properties "
    Public Property WasNotSteam As Boolean = True

    Public Property IsOperatingModeDiverting As Boolean = False

    ''' <summary>
    ''' Each control instance gets its own empty dictionaries, so lookups start with no entries
    ''' until combo boxes are added.
    ''' </summary>
    Public Property ValveComboBoxes As New Dictionary(Of String, ComboBox)
    Public Property ActuatorComboBoxes As New Dictionary(Of String, ComboBox)
    Public Property AutoSelectedComboBoxes As New List(Of String)

#End Region

    'Required by the Windows Form Designer

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, and are skipped when the
            ' designer created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally makes the base control dispose even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
