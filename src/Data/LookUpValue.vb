Imports System.Data
Imports Aldenor.Data

Namespace Data
<DebuggerDisplay("{DebuggerValue}")>
Public Class LookUpValue
    ''' <summary>
    ''' Leaves DisplayText and ShortText unset, so DisplayText reads back DefaultDisplayText and
    ''' ShortText reads back DisplayText; no alternates or region flags are set, and ExistsInRegion
    ''' returns False for every region.
    ''' </summary>
    Public Sub New(ByVal intValue As Integer, ByVal strText As String)
        Value = intValue
        DefaultDisplayText = strText
    End Sub

    ''' <summary>
    ''' Only the Am alternates are filled, so HasText for EU or AP matches nothing but
    ''' DefaultDisplayText.
    ''' </summary>
    Public Sub New(ByVal intId As Integer, ByVal strValue As String, ByVal strAlternates As String())
        Value = intId
        DefaultDisplayText = strValue
        AmAlternateImportText = strAlternates
    End Sub

    Public Sub New(ByVal intId As Integer, ByVal strValue As String, ByVal strDisplayText As String)
        ' Chains to the two-argument constructor so Value and DefaultDisplayText are set before
        ' DisplayText.
        Me.New(intId, strValue)
        DisplayText = strDisplayText
    End Sub

    Public Sub New(ByVal intId As Integer, ByVal strValue As String, ByVal strDisplayText As String, ByVal strShortText As String)
        ' Builds on the three-argument constructor and adds ShortText; passing Nothing keeps the
        ' fallback to DisplayText.
        Me.New(intId, strValue, strDisplayText)
        ShortText = strShortText
    End Sub

    ''' <summary>
    ''' Translations override the row's texts, so ShortText read from AmShortText is replaced two
    ''' lines below.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        Value = SwDataRow.GetIntegerValue(dr, "Value", -1, 0)
        DefaultDisplayText = SwDataRow.GetStringValue(dr, "DefaultDisplayText", "", "")

        Dim strAlternateText As String = SwDataRow.GetStringValue(dr, "AmAltImportText", "", "")
        ' A column such as "a|b" yields two alternates; an empty column leaves the array Nothing,
        ' which HasText reads as having no alternates.
        If strAlternateText <> String.Empty Then AmAlternateImportText = strAlternateText.Split("|"c)

        ShortText = SwDataRow.GetStringValue(dr, "AmShortText", "", "")

        strAlternateText = SwDataRow.GetStringValue(dr, "EuAltImportText", "", "")
        If strAlternateText <> String.Empty Then EuAlternateImportText = strAlternateText.Split("|"c)

        strAlternateText = SwDataRow.GetStringValue(dr, "ApAltImportText", "", "")
        If strAlternateText <> String.Empty Then ApAlternateImportText = strAlternateText.Split("|"c)

        Dim strDisplayTextField As String = String.Empty
        Dim strShortTextField As String = String.Empty

        ' English and French share the Eu columns. Other languages use their enum name as a column
        ' prefix.
        Select Case DalvirixGlobals.Current.Language
            Case DalvirixLanguage.en, DalvirixLanguage.fr
                strDisplayTextField = "EuDisplayText"
                strShortTextField = "EuShortText"
            Case Else
                strDisplayTextField = DalvirixGlobals.Current.Language.ToString & "DisplayText"
                strShortTextField = DalvirixGlobals.Current.Language.ToString & "ShortText"
        End Select

        ' Translation keys take the form PropertyName-Value-DisplayText, for example
        ' Size-3-DisplayText.
        Dim strPropertyNamePre As String = SwDataRow.GetStringValue(dr, "PropertyName", "", "") & "-" & Value.ToString
        Dim strDisplayText As String = DalvirixTextTranslations.GetText(strPropertyNamePre & "-DisplayText", "")
        ' If no translation is found, the row's DefaultDisplayText is used instead.
        If strDisplayText = String.Empty Then strDisplayText = SwDataRow.GetStringValue(dr, "DefaultDisplayText", "", "")
        DisplayText = strDisplayText
        ' If the lookup yields an empty string, ShortText holds "" rather than Nothing, so the
        ' ShortText getter returns it as is and GetDisplayText falls through to DisplayText.
        ShortText = DalvirixTextTranslations.GetText(strPropertyNamePre & "-ShortText", "")

        ' Substring test, case-insensitive: "EU,AP" sets Eu and Ap.
        Dim strExistsIn As String = SwDataRow.GetStringValue(dr, "ExistsIn", "", "").ToLower
        ' An empty ExistsIn column sets all three flags to False.
        ExistsInAm = strExistsIn.Contains("am")
        ExistsInEu = strExistsIn.Contains("eu")
        ExistsInAp = strExistsIn.Contains("ap")
    End Sub

    ''' <summary>
    ''' Read by the DebuggerDisplay attribute on the class to label instances in the debugger.
    ''' </summary>
    Public ReadOnly Property DebuggerValue As String
        Get
            Return "Value: " & Value & ", Text: " & DefaultDisplayText
        End Get
    End Property

    Public Property Value() As Integer

    Public Property DefaultDisplayText() As String

    ''' <summary>
    ''' In VB, Nothing equals String.Empty, so both fall back to DefaultDisplayText.
    ''' </summary>
    Public Property DisplayText() As String
        Get
            If mvarDisplayText = String.Empty Then
                Return DefaultDisplayText
            End If
            Return mvarDisplayText
        End Get
        Set(ByVal value As String)
            mvarDisplayText = value
        End Set
    End Property

    ''' <summary>
    ''' Only Nothing falls back to DisplayText; an empty string is returned as is.
    ''' </summary>
    Public Property ShortText() As String
        Get
            ' The fallback chains through DisplayText, so an unset ShortText with an empty
            ' DisplayText returns DefaultDisplayText.
            If mvarShortText Is Nothing Then Return DisplayText
            Return mvarShortText
        End Get
        Set(ByVal value As String)
            mvarShortText = value
        End Set
    End Property

    Public Property AmAlternateImportText() As String()

    Public Property EuAlternateImportText() As String()

    Public Property ApAlternateImportText() As String()

    Public Property ExistsInAp As Boolean

    Public Property ExistsInEu As Boolean

    Public Property ExistsInAm As Boolean


    ''' <summary>
    ''' A region other than AM, EU or AP falls through the Select and returns False.
    ''' </summary>
    Public Function ExistsInRegion(ByVal intRegion As DalvirixRegion) As Boolean
        Select Case intRegion
            Case DalvirixRegion.AM
                Return ExistsInAm

            Case DalvirixRegion.EU
                Return ExistsInEu

            Case DalvirixRegion.AP
                Return ExistsInAp
        End Select

        Return False
    End Function

    ''' <summary>
    ''' Case-insensitive. strValue and DefaultDisplayText must not be Nothing.
    ''' </summary>
    Public Function HasText(ByVal strValue As String, ByVal region As DalvirixRegion) As Boolean
        ' A match on DefaultDisplayText counts for every region, before any alternates are
        ' checked.
        If strValue.ToLower = DefaultDisplayText.ToLower Then Return True

        Select Case region
            Case DalvirixRegion.AM
                ' With no alternate list for the region, only the DefaultDisplayText match above
                ' can succeed.
                If AmAlternateImportText Is Nothing Then Return False

                For Each s As String In AmAlternateImportText
                    If strValue.ToLower = s.ToLower Then Return True
                Next

            Case DalvirixRegion.EU
                If EuAlternateImportText Is Nothing Then Return False

                For Each s As String In EuAlternateImportText
                    If strValue.ToLower = s.ToLower Then Return True
                Next

            Case DalvirixRegion.AP
                If ApAlternateImportText Is Nothing Then Return False

                For Each s As String In ApAlternateImportText
                    If strValue.ToLower = s.ToLower Then Return True
                Next

        End Select

        ' Reached when the alternates hold no match, or when the region is none of the three.
        Return False
    End Function

    ''' <summary>
    ''' Treats an empty short text like a missing one.
    ''' </summary>
    Public Function GetDisplayText() As String
        Dim strText As String = String.Empty

        ' A ShortText of "" or Nothing both end at DisplayText: Nothing through the ShortText
        ' getter, "" through this test.
        If ShortText <> String.Empty Then Return ShortText

        Return DisplayText
    End Function

    Private mvarValue As Integer
    Private mvarDefaultDisplayText As String
    ''' <summary>
    ''' Backing store for DisplayText; Nothing or "" makes the getter fall back to
    ''' DefaultDisplayText.
    ''' </summary>
    Private mvarDisplayText As String
    ''' <summary>
    ''' Backing store for ShortText; only Nothing triggers the fallback to DisplayText.
    ''' </summary>
    Private mvarShortText As String
    Private mvarAmAlternateImportText() As String
    Private mvarEuAlternateImportText() As String
    Private mvarApAlternateImportText() As String
    Private mvarExistsInAm As Boolean
    Private mvarExistsInEu As Boolean
End Class
End Namespace
