' Partial form class that satisfies IValveSizerForm by exposing its own controls through the
' interface's properties. Project name and reference read and write text boxes directly, so the
' form keeps no separate copy of them.
Imports System.Data.OleDb
Imports System.Web
Imports Newtonsoft.Json
Imports Aldenor.Data

Partial Public Class frmValveSizerV2
    Inherits System.Windows.Forms.Form

    Implements IValveSizerForm

    Public Property DiagnosticForm As frmDiagnostic

    ''' <summary>
    ''' The setter only reassigns the uctDalvirixSchedule field; it does nothing else with the
    ''' control.
    ''' </summary>
    Public Property DalvirixSchedule As uctDalvirixSchedule Implements IValveSizerForm.DalvirixSchedule
        Get
            Return Me.uctDalvirixSchedule
        End Get
        Set(value As uctDalvirixSchedule)
            Me.uctDalvirixSchedule = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes go straight through the text box's Text.
    ''' </summary>
    Public Property ProjectName As String Implements IValveSizerForm.ProjectName
        Get
            Return txtProjectName.Text
        End Get
        Set(value As String)
            txtProjectName.Text = value
        End Set
    End Property

    Public Property ProjectReference As String Implements IValveSizerForm.ProjectReference
        Get
            Return txtProjectReference.Text
        End Get
        Set(value As String)
            txtProjectReference.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Auto-implemented, so unlike its neighbours it holds its own value, not tied to any control.
    ''' </summary>
    Public Property PreviousWaterUnits As FlowWaterUnits.Units Implements IValveSizerForm.PreviousWaterUnits

    ''' <summary>
    ''' Private, so callers can reach it only through the interface, and they get the selector typed
    ''' as Object.
    ''' </summary>
    Private ReadOnly Property WaterSelector As Object Implements IValveSizerForm.WaterAssemblyPartSelector
        Get
            Return WaterAssemblyPartSelector
        End Get
    End Property

End Class
