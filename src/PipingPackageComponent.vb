' Ties one numbered box of a piping package form to its controls: a component type combo, body-end
' and tail-end size combos, a PT port check box and a panel. Each combo holds PipingComboItem
' objects, and the size, fitting, length and type properties read the selected item live, giving
' 0, empty or Unknown when nothing is selected. The Fill methods rebuild combo lists from DataView
' rows, turning size codes into text through the lookup table named by SizePropertyName. The Set
' methods reselect items by matching codes. Event handlers lock the PT port on for MBVs and raise
' MbvSelected when an MBV body size is chosen.
Imports System.Data
Imports Aldenor.Dalvirix.Data
Imports System.Windows.Forms
Imports Aldenor.Data

Public Class PipingPackageComponent

    ''' <summary>
    ''' Name of the lookup table used by both size code conversions; it is shared by all instances,
    ''' so it must be set before any combo is filled or any code is converted.
    ''' </summary>
    Public Shared SizePropertyName As String

    ''' <summary>
    ''' Only the type and body-end combos get change handlers; the tail combo, check box and panel
    ''' are just stored and may be Nothing. Removing before adding leaves exactly one subscription
    ''' of this instance's handler.
    ''' </summary>
    Public Sub New(ByVal numberOfBox As Integer, ByVal cbxComponentType As ComboBox,
                   ByVal cbxBodyEnd As ComboBox, ByVal cbxTailEnd As ComboBox,
                   ByVal chkPtPort As CheckBox, ByVal pnlB As Panel)
        BoxNumber = numberOfBox
        If cbxComponentType IsNot Nothing Then
            Me.ComponentTypeComboBox = cbxComponentType
            RemoveHandler cbxComponentType.SelectedIndexChanged, AddressOf cbxComponentType_Changed
            AddHandler cbxComponentType.SelectedIndexChanged, AddressOf cbxComponentType_Changed
        End If
        If cbxBodyEnd IsNot Nothing Then
            Me.BodyEndSizeComboBox = cbxBodyEnd
            RemoveHandler cbxBodyEnd.SelectedIndexChanged, AddressOf cbxBodyEnd_Changed
            AddHandler cbxBodyEnd.SelectedIndexChanged, AddressOf cbxBodyEnd_Changed
        End If

        Me.TailEndSizeComboBox = cbxTailEnd
        Me.PtPortCheckBox = chkPtPort
        Me.PanelB = pnlB

    End Sub

    ''' <summary>
    ''' Raised by the body-end handler with the selected body-end size code when this component is
    ''' an MBV.
    ''' </summary>
    Public Event MbvSelected(ByVal mbvSize As Int32)

    Private mvarBodyEndFittingType As String
    Private mvarBodyEndSize As Int32
    Private mvarBodyEndSizeComboBox As ComboBox
    Private mvarComboItemsBodyEnd As New List(Of PipingComboItem)
    Private mvarComboItemsHoseSize As New List(Of PipingComboItem)
    Private mvarComboItemsTailEnd As New List(Of PipingComboItem)
    Private mvarComponentIsSelected As Boolean
    Private mvarComponentType As PipingComponentTypes
    Private mvarComponentTypeComboBox As ComboBox
    Private mvarHoseLengthValue As Int32
    Private mvarPTPortIsMandatory As Boolean
    Private mvarPTPortSelected As Boolean
    Private mvarPtPortCheckBox As CheckBox
    Private mvarTailEndFittingType As String
    Private mvarTailEndSize As Int32
    Private mvarTailEndSizeComboBox As ComboBox

    Private mvarValveType As String

    Private mvarBoxNumber As Int32

    Public Property BoxNumber() As Int32
        Get
            Return mvarBoxNumber
        End Get
        Set(ByVal value As Int32)
            mvarBoxNumber = value
        End Set
    End Property

    Public Property ComponentIsSelected() As Boolean
        Get
            Return mvarComponentIsSelected
        End Get
        Set(ByVal value As Boolean)
            mvarComponentIsSelected = value
        End Set
    End Property

    ''' <summary>
    ''' Setting True checks and locks the PT port box. Setting False unlocks it except for an MBV,
    ''' which stays locked as the type-change handler left it. The setter expects PtPortCheckBox to
    ''' be set.
    ''' </summary>
    Public Property PTPortIsMandatory() As Boolean
        Get
            Return mvarPTPortIsMandatory
        End Get
        Set(ByVal value As Boolean)
            mvarPTPortIsMandatory = value
            If mvarPTPortIsMandatory Then
                PtPortCheckBox.Checked = True
                PtPortCheckBox.Enabled = False
            Else
                If Me.ComponentType = PipingComponentTypes.MBV Then Exit Property
                PtPortCheckBox.Enabled = True
            End If
        End Set
    End Property

    Public Property ValveType As String
        Get
            Return mvarValveType
        End Get
        Set(ByVal value As String)
            mvarValveType = value
        End Set
    End Property

    'Combo Box Properites
    Public Property ComboItemsHoseSize() As List(Of PipingComboItem)
        Get
            Return mvarComboItemsHoseSize
        End Get
        Set(ByVal value As List(Of PipingComboItem))
            mvarComboItemsHoseSize = value
        End Set
    End Property

    Public Property ComboItemsBodyEnd() As List(Of PipingComboItem)
        Get
            Return mvarComboItemsBodyEnd
        End Get
        Set(ByVal value As List(Of PipingComboItem))
            mvarComboItemsBodyEnd = value
        End Set
    End Property

    Public Property ComboItemsTailEnd() As List(Of PipingComboItem)
        Get
            Return mvarComboItemsTailEnd
        End Get
        Set(ByVal value As List(Of PipingComboItem))
            mvarComboItemsTailEnd = value
        End Set
    End Property

    Public Property BodyEndFittingType() As String
        Get
            ' With no combo or no selection the fitting type is empty; otherwise it comes from the
            ' selected body-end item.
            If Me.BodyEndSizeComboBox Is Nothing OrElse Me.BodyEndSizeComboBox.SelectedIndex < 0 Then Return String.Empty
            Dim thisBodyItemSelected = DirectCast(Me.BodyEndSizeComboBox.SelectedItem, PipingComboItem)
            Return thisBodyItemSelected.FittingType
        End Get
        Set(ByVal value As String)
            mvarBodyEndFittingType = value
        End Set
    End Property

    Public ReadOnly Property BodyEndSize() As Int32
        Get
            If Me.BodyEndSizeComboBox Is Nothing OrElse Me.BodyEndSizeComboBox.SelectedIndex < 0 Then Return 0
            Dim thisBodyItemSelected = DirectCast(Me.BodyEndSizeComboBox.SelectedItem, PipingComboItem)
            Return thisBodyItemSelected.SizeInt
        End Get
    End Property

    Public ReadOnly Property TailEndFittingType() As String
        Get
            If Me.TailEndSizeComboBox Is Nothing OrElse Me.TailEndSizeComboBox.SelectedIndex < 0 Then Return String.Empty
            Dim thisTailItemSelected = DirectCast(Me.TailEndSizeComboBox.SelectedItem, PipingComboItem)
            Return thisTailItemSelected.FittingType
        End Get
    End Property

    Public ReadOnly Property TailEndSize() As Int32
        Get
            If Me.TailEndSizeComboBox Is Nothing OrElse Me.TailEndSizeComboBox.SelectedIndex < 0 Then Return 0
            Dim thisTailItemSelected = DirectCast(Me.TailEndSizeComboBox.SelectedItem, PipingComboItem)
            Return thisTailItemSelected.SizeInt
        End Get
    End Property

    Public ReadOnly Property ComponentType() As PipingComponentTypes
        Get
            If Me.ComponentTypeComboBox Is Nothing Then Return PipingComponentTypes.Unknown
            If Me.ComponentTypeComboBox.SelectedIndex < 0 Then Return PipingComponentTypes.Unknown
            Dim thisComponentItemSelected = DirectCast(Me.ComponentTypeComboBox.SelectedItem, PipingComboItem)
            Return thisComponentItemSelected.ComponentType
        End Get
    End Property

    ''' <summary>
    ''' Hose items are loaded into the body-end combo, as SetHoseEndSize shows, so the hose length
    ''' comes from that combo's selected item.
    ''' </summary>
    Public ReadOnly Property HoseLengthValue() As Int32
        Get
            If Me.BodyEndSizeComboBox Is Nothing OrElse Me.BodyEndSizeComboBox.SelectedIndex < 0 Then Return 0
            Dim thisBodyItemSelected = DirectCast(Me.BodyEndSizeComboBox.SelectedItem, PipingComboItem)
            Return thisBodyItemSelected.LengthInt
        End Get
    End Property

    Public ReadOnly Property PTPortSelected() As Boolean
        Get
            If Me.PtPortCheckBox Is Nothing Then Return False
            Return Me.PtPortCheckBox.Checked
        End Get
    End Property

    Public Property PanelB As Panel

    Public Property PtPortCheckBox() As CheckBox
        Get
            Return mvarPtPortCheckBox
        End Get
        Set(ByVal value As CheckBox)
            mvarPtPortCheckBox = value
        End Set
    End Property

    Public Property ComponentTypeComboBox() As ComboBox
        Get
            Return mvarComponentTypeComboBox
        End Get
        Set(ByVal value As ComboBox)
            mvarComponentTypeComboBox = value
        End Set
    End Property

    Public Property TailEndSizeComboBox() As ComboBox
        Get
            Return mvarTailEndSizeComboBox
        End Get
        Set(ByVal value As ComboBox)
            mvarTailEndSizeComboBox = value
        End Set
    End Property

    Public Property BodyEndSizeComboBox() As ComboBox
        Get
            Return mvarBodyEndSizeComboBox
        End Get
        Set(ByVal value As ComboBox)
            mvarBodyEndSizeComboBox = value
        End Set
    End Property

#Region " "
    ''' <summary>
    ''' For an MBV the PT port is forced on and locked. For other types it is unlocked only when
    ''' PTPortIsMandatory is false, so a mandatory port stays locked across type changes.
    ''' </summary>
    Private Sub cbxComponentType_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.PtPortCheckBox Is Nothing Then Exit Sub
        If Me.ComponentType = PipingComponentTypes.MBV Then
            Me.PtPortCheckBox.Enabled = False
            Me.PtPortCheckBox.Checked = True
        ElseIf Not Me.PTPortIsMandatory Then
            Me.PtPortCheckBox.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' FillComboboxItems sets the selection to -1, which can fire this handler while BodyEndSize
    ''' reads 0; the size test keeps that reset from raising MbvSelected.
    ''' </summary>
    Private Sub cbxBodyEnd_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.ComponentType = PipingComponentTypes.MBV And Me.BodyEndSize > 0 Then
            RaiseEvent MbvSelected(Me.BodyEndSize)
        End If
    End Sub

    ''' <summary>
    ''' Parses the name with SwEnum.Parse, passing Unknown as the default, then selects the first
    ''' item of that component type. With one item or fewer, or no match, the selection is left as
    ''' it is. Every item must be a PipingComboItem, since the loop casts each one.
    ''' </summary>
    Public Sub SetCurrentComponentType(ByVal strComponentType As String)

        Dim thisComponentType = SwEnum.Parse(Of PipingComponentTypes)(strComponentType, PipingComponentTypes.Unknown, False)

        If Me.ComponentTypeComboBox.Items.Count > 1 Then
            For Each ppComboItem As PipingComboItem In Me.ComponentTypeComboBox.Items
                If ppComboItem.ComponentType = thisComponentType Then
                    Me.ComponentTypeComboBox.SelectedItem = ppComboItem
                    Exit For
                End If
            Next
        End If

    End Sub

    Public Sub SetBodyEndSize(ByVal intSize As Int32, ByVal strFittingType As String)
        SetComboBoxSize(intSize, strFittingType, Me.BodyEndSizeComboBox)
    End Sub

    Public Sub SetTailEndSize(ByVal intSize As Int32, ByVal strFittingType As String)
        SetComboBoxSize(intSize, strFittingType, Me.TailEndSizeComboBox)
    End Sub

    ''' <summary>
    ''' Selects the first item whose size code and fitting type both match; with no match the
    ''' current selection stays.
    ''' </summary>
    Private Sub SetComboBoxSize(ByVal intSize As Int32, ByVal strFittingType As String, ByVal cbx As ComboBox)
        For Each ppComboItem As PipingComboItem In cbx.Items
            If ppComboItem.SizeInt = intSize And ppComboItem.FittingType = strFittingType Then
                cbx.SelectedItem = ppComboItem
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches hose items in the body-end combo by size and length codes. Size 2 with length 3
    ''' selects only the item built from a row with PipeSize 2 and PipeLength 3.
    ''' </summary>
    Public Sub SetHoseEndSize(ByVal intSize As Int32, ByVal intLength As Int32)
        For Each ppComboItem As PipingComboItem In Me.BodyEndSizeComboBox.Items
            If ppComboItem.SizeInt = intSize And ppComboItem.LengthInt = intLength Then
                Me.BodyEndSizeComboBox.SelectedItem = ppComboItem
                Exit For
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Turns red each present combo whose reading shows nothing chosen, meaning an Unknown type or
    ''' a size of 0; ClearError turns every present combo back to black.
    ''' </summary>
    Public Sub DisplayError()
        If Not Me.ComponentTypeComboBox Is Nothing AndAlso Me.ComponentType = PipingComponentTypes.Unknown Then Me.ComponentTypeComboBox.ForeColor = Color.Red
        If Not Me.BodyEndSizeComboBox Is Nothing AndAlso Me.BodyEndSize = 0 Then Me.BodyEndSizeComboBox.ForeColor = Color.Red
        If Not Me.TailEndSizeComboBox Is Nothing AndAlso Me.TailEndSize = 0 Then Me.TailEndSizeComboBox.ForeColor = Color.Red
    End Sub

    Public Sub ClearError()
        If Not Me.ComponentTypeComboBox Is Nothing Then Me.ComponentTypeComboBox.ForeColor = Color.Black
        If Not Me.BodyEndSizeComboBox Is Nothing Then Me.BodyEndSizeComboBox.ForeColor = Color.Black
        If Not Me.TailEndSizeComboBox Is Nothing Then Me.TailEndSizeComboBox.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Fills in the valve type, component type, box number and PT port flags from this component's
    ''' current state.
    ''' </summary>
    Public Function GetComponentImageName(ByVal strValveLocation As String) As String
        Return GetComponentImageName(strValveLocation, Me.ValveType, Me.ComponentType, Me.BoxNumber, Me.PTPortSelected, Me.PTPortIsMandatory)
    End Function

    ''' <summary>
    ''' Builds an image file name from a base, an orientation, a PT port part and an extensions
    ''' part. Box 9 always gets "_Byp". Otherwise boxes up to 4 are top on the return side and
    ''' bottom on the supply side, and boxes 5 and up are the reverse; any other location adds no
    ''' orientation. A return-side MBV in box 3 with a PT port and no extensions gives
    ''' "MBV_Top_PT.png". A supply-side union with valve type "CCV" in box 6 gives
    ''' "CCV_Union_Top.png". Unknown or unlisted types give empty.
    ''' </summary>
    Public Shared Function GetComponentImageName(ByVal strValveLocation As String, ByVal strValveType As String, ByVal intComponentType As PipingComponentTypes,
                                            ByVal intBoxNumber As Int32, ByVal boolPtPort As Boolean, ByVal boolExtensions As Boolean) As String

        If intComponentType = PipingComponentTypes.Unknown Then Return String.Empty

        Dim strImage As String = String.Empty
        'base image
        Select Case intComponentType
            Case PipingComponentTypes.Hose : strImage = "Hose"
            Case PipingComponentTypes.Iso_Valve : strImage = "Iso"
            Case PipingComponentTypes.MBV : strImage = "MBV"
            Case PipingComponentTypes.Strainer : strImage = "Strainer"
            Case PipingComponentTypes.Union : strImage = strValveType & "_Union"
        End Select

        If strImage = String.Empty Then Return String.Empty

        'image orientation
        If intBoxNumber = 9 Then
            'bypass
            strImage &= "_Byp"
        ElseIf strValveLocation = "Return" And intBoxNumber <= 4 Then
            'top
            strImage &= "_Top"
        ElseIf strValveLocation = "Return" And intBoxNumber >= 5 Then
            'bottom 
            strImage &= "_Bot"
        ElseIf strValveLocation = "Supply" And intBoxNumber <= 4 Then
            'bottom
            strImage &= "_Bot"
        ElseIf strValveLocation = "Supply" And intBoxNumber >= 5 Then
            'top
            strImage &= "_Top"
        End If

        'PT Port
        If boolPtPort Then strImage &= "_PT"

        'Extensions 
        If boolExtensions Then strImage &= "_X"

        If strImage <> String.Empty Then strImage &= ".png"

        Return strImage

    End Function

    ''' <summary>
    ''' Takes a size code value and converts it to its display string. 
    ''' </summary>
    ''' <param name="thisCode">Int32</param>
    ''' <returns>Returns a string</returns>
    Public Shared Function ConvertSizeCodeToString(ByVal thisCode As Int32) As String
        ' Finds the code in the size table named by SizePropertyName and returns its display text;
        ' an unmatched code gives an empty string.
        Dim thisTable = LookUpTableDictionary.FindLookUpTable(PipingPackageComponent.SizePropertyName)
        Dim ThisLookupValue = thisTable.FindByValue(thisCode)
        If ThisLookupValue IsNot Nothing Then Return ThisLookupValue.DefaultDisplayText
        Return String.Empty
    End Function

    ''' <summary>
    ''' Reverse of ConvertSizeCodeToString: returns the value of the first entry whose display text
    ''' equals strCode exactly, or 0 when none does.
    ''' </summary>
    Public Shared Function ConvertSizeCodeToValue(ByVal strCode As String) As Int32
        Dim intValue As Int32
        Dim thisTable = LookUpTableDictionary.FindLookUpTable(PipingPackageComponent.SizePropertyName)
        For Each lkpValue As LookUpValue In thisTable
            If lkpValue.DefaultDisplayText = strCode Then
                intValue = lkpValue.Value
                Exit For
            End If
        Next
        Return intValue
    End Function

    'Using Datarows
    Private Function CreateComboItem(ByVal dr As DataRow, ByVal comboType As ComboListType, ByVal componentType As PipingComponentTypes) As PipingComboItem
        Dim thisComboItem As New PipingComboItem
        With thisComboItem
            .ComboItemType = comboType
            .ComponentType = componentType
            Select Case comboType
                Case ComboListType.Hose
                    .LengthInt = dr("PipeLength")
                    .LengthString = ConvertSizeCodeToString(SwDataRow.GetIntegerValue(dr, "PipeLength", 0, 0))
                    .SizeInt = dr("PipeSize")
                    .SizeStr = ConvertSizeCodeToString(SwDataRow.GetIntegerValue(dr, "PipeSize", 0, 0))
                    .FittingType = dr("PipeType").ToString
                Case ComboListType.ComponentBody
                    .SizeInt = dr("BodySize")
                    .SizeStr = ConvertSizeCodeToString(SwDataRow.GetIntegerValue(dr, "BodySize", 0, 0))
                    .FittingType = dr("BodyType").ToString
                Case ComboListType.ComponentTail
                    .SizeInt = dr("TailSize")
                    .SizeStr = ConvertSizeCodeToString(SwDataRow.GetIntegerValue(dr, "TailSize", 0, 0))
                    .FittingType = dr("TailType").ToString
            End Select
            .SetDisplayText()
        End With

        Return thisComboItem
    End Function

    ''' <summary>
    ''' Rebuilds this component's hose list from every row of the view with no deduplication, then
    ''' loads it into the given combo.
    ''' </summary>
    Public Sub FillComboboxHoseSizes(ByVal thisBox As ComboBox, ByVal dv As DataView)
        Dim intCounter As Int32 = 0
        Dim thisList As List(Of PipingComboItem) = Me.ComboItemsHoseSize
        thisList.Clear()
        For Each tblRow As DataRowView In dv
            thisList.Add(CreateComboItem(tblRow.Row, ComboListType.Hose, PipingComponentTypes.Hose))
        Next
        FillComboboxItems(thisBox, Me.ComboItemsHoseSize)
    End Sub

    Public Sub FillBodyComboboxComponentSizes(ByVal cbxBox As ComboBox, ByVal dv As DataView)
        ' Passing True to ToTable keeps one row per distinct combination of these five columns.
        Dim dataTablePartType As DataTable = dv.ToTable(True, "PartType", "Standard", "BodySize", "BodyType", "PTPort")
        Dim dataviewPartType As DataView = dataTablePartType.DefaultView
        Dim thisList As List(Of PipingComboItem) = Me.ComboItemsBodyEnd
        thisList.Clear()
        Dim lstNames As New List(Of String)
        For Each drPartType As DataRow In dataTablePartType.Rows
            ' Stamps each item with the current ComponentType, so the type combo should be set
            ' before this runs. Rows that differ only in part type, standard or PT port give the
            ' same display text, and only the first of them is kept.
            Dim nextItem = Me.CreateComboItem(drPartType, ComboListType.ComponentBody, ComponentType)
            If lstNames.Contains(nextItem.DisplayText) = False Then
                lstNames.Add(nextItem.DisplayText)
                thisList.Add(nextItem)
            End If
        Next
        FillComboboxItems(cbxBox, Me.ComboItemsBodyEnd)
    End Sub

    Public Sub FillTailComboboxComponentSizes(ByVal cbxBox As ComboBox, ByVal thisDataView As DataView)
        ' Same distinct reduction as the body version, over the tail columns; the default view of
        ' this fresh table walks the same rows as its Rows collection.
        Dim dataTablePartType As DataTable = thisDataView.ToTable(True, "PartType", "Standard", "TailSize", "TailType", "PTPort")
        Dim dataviewPartType As DataView = dataTablePartType.DefaultView
        Dim thisList As List(Of PipingComboItem) = Me.ComboItemsTailEnd
        thisList.Clear()

        'returns the distinct rows
        Dim lstNames As New List(Of String)
        For Each dataRowView As DataRowView In dataviewPartType
            Dim nextItem = Me.CreateComboItem(dataRowView.Row, ComboListType.ComponentTail, ComponentType)
            If lstNames.Contains(nextItem.DisplayText) = False Then
                lstNames.Add(nextItem.DisplayText)
                thisList.Add(nextItem)
            End If
        Next
        FillComboboxItems(cbxBox, Me.ComboItemsTailEnd)
    End Sub

    Public Sub FillComboboxItems(ByVal thisCombobox As ComboBox, ByVal thisList As List(Of PipingComboItem))

        ' Clearing the selection before the items lets change handlers see an empty selection
        ' first.
        thisCombobox.SelectedIndex = -1
        thisCombobox.Items.Clear()

        For Each ppComboItem As PipingComboItem In thisList
            ' Display text is rebuilt here so that field changes made since the item was created
            ' show up. The combo holds the same item objects as the list.
            ppComboItem.SetDisplayText()
            thisCombobox.Items.Add(ppComboItem)
        Next

    End Sub

End Class
