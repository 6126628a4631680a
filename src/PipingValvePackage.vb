' Reads a pipe package smart code back into a package description. It takes characters in the
' order PipingNomenclature.Initialize writes them: a leading character that is skipped, the valve
' character, an optional "S" for supply and an optional "X" for extensions. A CCV3 code also puts
' an isolation valve with a PT port in box 9. The next three characters are looked up in the
' piping parts table to read the PT port flag for box 2.
Imports System.Data
Imports Aldenor.Data
Imports Aldenor.Dalvirix.Data

Public Class PipingValvePackage

    Public ValveLocation As String
    Public ValveType As String
    Public WithExtentions As Boolean
    Public WIthHose As Boolean

    Public Box2 As String = "Union"
    Public Box2PtPort As Boolean = False
    Public Box9 As String = String.Empty
    Public Box9PtPort As Boolean = False

    Public Shared Function ParseNomenclature(ByVal strNomenclature As String) As PipingValvePackage

        'With a given pipe package, figure out all required data to load
        Dim thisPackage As New PipingValvePackage
        ' Hose presence is read from the last character before any trimming: a code ending in "0"
        ' has no hose.
        thisPackage.WIthHose = (Not strNomenclature.EndsWith(PipingNomenclature.NOHOSE))

        strNomenclature = strNomenclature.Substring(1)

        Select Case strNomenclature.Chars(0)
            Case PipingNomenclature.PICCV : thisPackage.ValveType = "PICCV"
            Case PipingNomenclature.CCV2 : thisPackage.ValveType = "CCV"
            Case PipingNomenclature.CCV3 : thisPackage.ValveType = "CCV3"
                thisPackage.Box9 = PipingComponentTypes.Iso_Valve.ToString
                thisPackage.Box9PtPort = True
            Case PipingNomenclature.ZONE : thisPackage.ValveType = "ZONE"
        End Select
        strNomenclature = strNomenclature.Substring(1)

        ' Without an "S" the location is "Return" and no character is consumed. Each Chars(0) call
        ' needs a non-empty string, so a code too short throws.
        If strNomenclature.Chars(0) = PipingNomenclature.SUPPLY Then
            thisPackage.ValveLocation = "Supply"
            strNomenclature = strNomenclature.Substring(1)
        Else
            thisPackage.ValveLocation = "Return"
        End If

        If strNomenclature.Chars(0) = PipingNomenclature.EXTENSIONS Then
            thisPackage.WithExtentions = True
            strNomenclature = strNomenclature.Substring(1)
        Else
            thisPackage.WithExtentions = False
        End If

        'Now, the remaining inventory
        Dim thisView = PipingPartsTable.LoadPipingParts

        ' At least three characters must remain here, or Substring throws
        ' ArgumentOutOfRangeException.
        Dim strValveParts As String = strNomenclature.Substring(0, 3)
        strNomenclature = strNomenclature.Substring(3)
        If thisPackage.WithExtentions Then strNomenclature &= "X"

        If thisView IsNot Nothing Then
            ' Single quotes are doubled so the code stays one literal in the Select filter; when
            ' no row matches, Box2PtPort keeps False.
            Dim thisRow = thisView.Table.Select("Nomenclature = '" & strValveParts.Replace("'", "''") & "'")
            If thisRow.Length > 0 Then thisPackage.Box2PtPort = SwDataRow.GetBooleanValue(thisRow(0), "PtPort", False, False)
        End If

        Return thisPackage

    End Function

End Class
