Imports Aldenor.Data
Imports Aldenor.Dalvirix.Data

''' <summary>
''' The valve body style check boxes the water selector shows: one item per ValveBodyStyle lookup
''' value of the current region, with two butterfly items (control and shut-off) and a separate
''' six-way item for CCV bodies with the six-way pattern.
''' </summary>
Public Class ValvePreselectionItemList
    Inherits List(Of ValvePreselectionItem)

    ''' <summary>
    ''' Builds the items in the order of ltStyles (by default the region's ValveBodyStyle lookup).
    ''' Patterns hold the ValvePattern codes of the region's valve bodies of each style.
    ''' </summary>
    Public Shared Function GetValvePreselectItems(Optional ltStyles As LookUpTable = Nothing) As ValvePreselectionItemList
        Dim list As New ValvePreselectionItemList
        Dim region As DalvirixRegion = DalvirixGlobals.Current.Region
        If ltStyles Is Nothing Then ltStyles = LookUpTableDictionary.FindLookUpTable("ValveBodyStyle", region)
        If ltStyles Is Nothing Then Return list

        Dim strError As String = String.Empty
        Dim dtPatterns As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT DISTINCT Region, ValveBodyStyle, ValvePattern FROM ValveBodies", "ValveBodyPatterns", strError)

        For Each lv As LookUpValue In ltStyles
            If lv.Value <= 0 Then Continue For
            Dim style As ValveBodyStyle = CType(lv.Value, ValveBodyStyle)
            Dim patterns As List(Of ValvePattern) = GetPatterns(dtPatterns, region, lv.Value)

            Select Case style
                Case ValveBodyStyle.Butterfly
                    Dim item As ValvePreselectionItem = NewItem(lv, patterns, ValveApplication.ControlValve, GetDisplayText("ValvePressureIndependentFlags", ValveApplication.ControlValve))
                    item.ButterflyControl = True
                    list.Add(item)
                    list.Add(NewItem(lv, patterns, ValveApplication.ShutOffValve, GetDisplayText("ValvePressureIndependentFlags", ValveApplication.ShutOffValve)))
                Case ValveBodyStyle.CCV
                    Dim boolSixWay As Boolean = patterns.Remove(ValvePattern.SixWay)
                    If patterns.Count > 0 OrElse Not boolSixWay Then list.Add(NewItem(lv, patterns, ValveApplication.ControlValve, ""))
                    If boolSixWay Then
                        Dim item As ValvePreselectionItem = NewItem(lv, New List(Of ValvePattern)({ValvePattern.SixWay}), ValveApplication.ControlValve, GetDisplayText("ValvePattern", ValvePattern.SixWay))
                        item.Pattern = ValvePattern.SixWay
                        list.Add(item)
                    End If
                Case ValveBodyStyle.PICCV, ValveBodyStyle.EPIV, ValveBodyStyle.EV, ValveBodyStyle.PIQCV, ValveBodyStyle.PI6WCCV, ValveBodyStyle.PIFLV
                    list.Add(NewItem(lv, patterns, ValveApplication.PressureIndependent, ""))
                Case Else
                    list.Add(NewItem(lv, patterns, ValveApplication.ControlValve, ""))
            End Select
        Next

        Return list
    End Function

    ''' <summary>
    ''' Description is the style's display text, with strSubText on a second line ("|") when given.
    ''' The image is named after the style's default text, as for the preselection categories.
    ''' </summary>
    Private Shared Function NewItem(lv As LookUpValue, patterns As List(Of ValvePattern), application As ValveApplication, strSubText As String) As ValvePreselectionItem
        Dim item As New ValvePreselectionItem
        item.Style = CType(lv.Value, ValveBodyStyle)
        item.ImageName = lv.DefaultDisplayText & ".png"
        item.Description = lv.DisplayText
        If strSubText <> String.Empty Then item.Description &= "|" & strSubText
        item.Tooltip = item.Description.Replace("|", " ")
        ' Callers read Patterns(0), so an item always has at least one entry.
        If patterns.Count = 0 Then patterns.Add(ValvePattern.Unknown)
        item.Patterns = patterns.ToArray
        item.Application = New ValveApplication() {application}
        Return item
    End Function

    Private Shared Function GetPatterns(dtPatterns As DataTable, region As DalvirixRegion, intStyle As Integer) As List(Of ValvePattern)
        Dim patterns As New List(Of ValvePattern)
        If dtPatterns Is Nothing Then Return patterns
        For Each dr As DataRow In dtPatterns.Rows
            If SwDataRow.GetIntegerValue(dr, "Region", 0, 0) <> CInt(region) OrElse SwDataRow.GetIntegerValue(dr, "ValveBodyStyle", 0, 0) <> intStyle Then Continue For
            Dim pattern As ValvePattern = CType(SwDataRow.GetIntegerValue(dr, "ValvePattern", 0, 0), ValvePattern)
            If Not patterns.Contains(pattern) Then patterns.Add(pattern)
        Next
        patterns.Sort()
        Return patterns
    End Function

    Private Shared Function GetDisplayText(strLookUpTable As String, intValue As Integer) As String
        Dim lt As LookUpTable = LookUpTableDictionary.FindLookUpTable(strLookUpTable, DalvirixGlobals.Current.Region)
        If lt Is Nothing Then Return String.Empty
        Dim lv As LookUpValue = lt.FindByValue(intValue)
        If lv Is Nothing Then Return String.Empty
        Return lv.DisplayText
    End Function

    Public Sub EnableAll()
        For Each item As ValvePreselectionItem In Me
            If item.TableLayout IsNot Nothing Then item.Enable()
        Next
    End Sub

    ''' <summary>
    ''' Enables the items whose valve bodies come in the given pattern and disables the others.
    ''' </summary>
    Public Sub EnableByPattern(pattern As Integer)
        For Each item As ValvePreselectionItem In Me
            If item.TableLayout Is Nothing Then Continue For
            If item.Patterns IsNot Nothing AndAlso item.Patterns.Contains(CType(pattern, ValvePattern)) Then
                item.Enable()
            Else
                item.Disable()
            End If
        Next
    End Sub

End Class
