' Part of a part selector that always reports the WaterAssembly selection type to its base class
' and holds settable preselection items plus water, steam and three flow text values.
Partial Public Class uctWaterAssemblyPartSelectionV3
    Inherits DalvirixPartSelector

#Region " Windows Form Designer generated code "

#End Region

#Region " Properties "

    ''' <summary>
    ''' The result is fixed, so no other property changes the reported type.
    ''' </summary>
    Public Overrides ReadOnly Property PartSelectionType() As DalvirixPartSelectionType
        Get
            Return DalvirixPartSelectionType.WaterAssembly
        End Get
    End Property

    ''' <summary>
    ''' This auto-property stays Nothing until a caller assigns a list.
    ''' </summary>
    Public Property PreselectionItems() As ValvePreselectionItemList

    Public Property WaterText() As String
    Public Property SteamText() As String
    Public Property FlowM3hText() As String
    Public Property FlowLhText() As String
    Public Property FlowLmText() As String
#End Region

End Class
