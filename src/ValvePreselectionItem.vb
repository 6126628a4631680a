''' <summary>
''' Holds one valve body style option for a preselection screen: a primary style and an optional
''' alternative style, display texts, allowed patterns and applications, and the panel and check box
''' that show it. Enable and Disable switch the whole panel on or off. GetCheckboxText builds the
''' label from translated short texts keyed by each style's numeric value, joined with " / " when
''' AltStyle is not Unknown.
''' </summary>
Public Class ValvePreselectionItem

    Public Property Style As ValveBodyStyle
    Public Property AltStyle As ValveBodyStyle = ValveBodyStyle.Unknown

    Public Property ImageName As String
    Public Property Description As String
    Public Property Tooltip As String
    Public Property Patterns As ValvePattern()
    Public Property Application As ValveApplication()
    Public Property TableLayout As TableLayoutPanel
    Public Property CheckBox As CheckBox
    Public Property ButterflyControl As Boolean

    Public Property Pattern As ValvePattern = ValvePattern.Unknown

    Public Sub Enable()
        TableLayout.Enabled = True
    End Sub

    Public Sub Disable()
        TableLayout.Enabled = False
    End Sub

    Public Function GetCheckboxText() As String
        If (AltStyle <> ValveBodyStyle.Unknown) Then
            Return DalvirixTextTranslations.GetText("ValveBodyStyle-" & CInt(Style).ToString & "-ShortText", "") & " / " & DalvirixTextTranslations.GetText("ValveBodyStyle-" & CInt(AltStyle).ToString & "-ShortText", "")
        Else
            Return DalvirixTextTranslations.GetText("ValveBodyStyle-" & CInt(Style).ToString & "-ShortText", "")
        End If
    End Function
End Class
