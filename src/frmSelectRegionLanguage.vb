' Runs a modal dialog in which the user picks region, language and country and, on OK, writes them
' into DalvirixGlobals.Current. Initialize must run first: it infers the region from a resource
' file, fills the three combo boxes and preselects the current global values. Changing the region
' rebuilds the language list, and changing the language re-translates the Europe region label. The
' OK handler reports Cancel when nothing changed, and resets unit settings only when the region
' changed.
Imports Aldenor.Types

Public Class frmSelectRegionLanguage

    Public Sub Initialize(ByVal boolAllowCancel As Boolean)
        ' Translations are applied before the buttons are rearranged and the lists are filled.
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
        If boolAllowCancel = False Then
            ' Without cancel, OK moves into the cancel button's slot so no gap is left.
            btnOK.Left = btnCancel.Left
            btnCancel.Visible = False
        End If
        btnLanguageExporter.Visible = DalvirixGlobals.Current.DeveloperMode
        Dim enumRegion As DalvirixRegion = DalvirixRegion.Unknown
        Dim strFile6EU As String
        ' The region is not chosen by the user here; it is EU only when the EU resource database
        ' exists, otherwise AP.
        strFile6EU = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Dalvirix_Original EU.mdb"
        If IO.SwFile.FileExists(strFile6EU) Then
            enumRegion = DalvirixRegion.EU
        Else
            enumRegion = DalvirixRegion.AP
        End If
        ' Exactly one region item is added per call, and cbxRegion is not cleared, so each further
        ' call to Initialize appends another item.
        If enumRegion = DalvirixRegion.EU Then
            cbxRegion.Items.Add(New Windows.Forms.SwListBoxItem(DalvirixTextTranslations.GetText("lblEurope", ""), CInt(DalvirixRegion.EU)))
            'Ap und LA zusammennehmen
        Else
            cbxRegion.Items.Add(New Windows.Forms.SwListBoxItem("Asia Pacific", CInt(DalvirixRegion.AP)))
        End If
        ' The region must be selected before the lists are filled, since PopulateLanguageComboBox
        ' reads the selected region; selecting it also raises cbxRegion_SelectedIndexChanged.
        Windows.Forms.SwComboBox.SelectSwListBoxItemIntegerValue(cbxRegion, CInt(enumRegion))
        PopulateLanguageComboBox()
        PopulateCountryComboBox()


        ' An Unknown global language falls back to the first entry, which is English in both
        ' region lists.
        Select Case DalvirixGlobals.Current.Language
            Case DalvirixLanguage.Unknown
                cbxLanguage.SelectedIndex = 0
            Case Else
                Windows.Forms.SwComboBox.SelectSwListBoxItemIntegerValue(cbxLanguage, CInt(DalvirixGlobals.Current.Language))
        End Select
        ' Index 0 is the blank entry standing for Unknown, so both branches end on the matching
        ' item.
        Select Case DalvirixGlobals.Current.Country
            Case DalvirixCountry.Unknown
                cbxCountry.SelectedIndex = 0
            Case Else
                Windows.Forms.SwComboBox.SelectSwListBoxItemIntegerValue(cbxCountry, CInt(DalvirixGlobals.Current.Country))
        End Select
    End Sub

    Private Sub PopulateLanguageComboBox()
        ' The list is rebuilt from scratch each time, so a previous language selection is lost.
        cbxLanguage.Items.Clear()
        ' The languages offered depend on the selected region; each item stores the language enum
        ' as its integer value so it can be read back with CType.
        Select Case CType(Windows.Forms.SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxRegion), DalvirixRegion)
            Case DalvirixRegion.EU
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("English", CInt(DalvirixLanguage.EN)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Ceske", CInt(DalvirixLanguage.CZ)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Deutsch", CInt(DalvirixLanguage.DE)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Español", CInt(DalvirixLanguage.ES)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Française", CInt(DalvirixLanguage.FR)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Italiano", CInt(DalvirixLanguage.IT)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Norske", CInt(DalvirixLanguage.NO)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Polska", CInt(DalvirixLanguage.PL)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Russo", CInt(DalvirixLanguage.RU)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Suomi", CInt(DalvirixLanguage.FI)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Македонски", CInt(DalvirixLanguage.MK)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("српски", CInt(DalvirixLanguage.SR)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Slovenščina", CInt(DalvirixLanguage.SL)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Slovenský", CInt(DalvirixLanguage.SK)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Magyar", CInt(DalvirixLanguage.HU)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Nederlands", CInt(DalvirixLanguage.DU)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Svenska", CInt(DalvirixLanguage.SW)))
                ' The DEV entry exists only in developer mode and only for the EU list.
                If DalvirixGlobals.Current.DeveloperMode Then
                    cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Development", CInt(DalvirixLanguage.DEV)))
                End If
            Case DalvirixRegion.AP
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("English", CInt(DalvirixLanguage.EN)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Simplified Chinese", CInt(DalvirixLanguage.SC)))
                cbxLanguage.Items.Add(New Windows.Forms.SwListBoxItem("Traditional Chinese", CInt(DalvirixLanguage.TC)))
        End Select
        ' Setting the index raises cbxLanguage_SelectedIndexChanged, which for EU re-translates
        ' the region label.
        cbxLanguage.SelectedIndex = 0
    End Sub

    Private Sub PopulateCountryComboBox()
        cbxCountry.Items.Clear()

        ' A blank first entry carries Unknown so that "no country" can be selected and stored.
        cbxCountry.Items.Add(New Windows.Forms.SwListBoxItem(" ", CInt(DalvirixCountry.Unknown)))

        Dim iLast As Integer = CInt(DalvirixCountry.VaticanCity)
        Dim iLoop As Integer
        ' The countries are contiguous enum values from the first to the last.
        For iLoop = CInt(DalvirixCountry.AlandIslandsFinland) To iLast
            ' Each item's value is the enum integer itself, so selecting by CInt(Country) in
            ' Initialize finds the same item.
            cbxCountry.Items.Add(New Windows.Forms.SwListBoxItem(SwString.StrUncram(CType(iLoop, DalvirixCountry).ToString), iLoop))
        Next
        cbxCountry.SelectedIndex = 0

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Hide rather than Close keeps the form alive so the caller can read DialogResult and
        ' dispose it.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Hide()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim Item As Windows.Forms.SwListBoxItem = CType(cbxRegion.SelectedItem, Windows.Forms.SwListBoxItem)
        Dim enumRegion As DalvirixRegion = CType(Item.ValueInteger, DalvirixRegion)
        Dim enumLanguage As DalvirixLanguage = CType(Windows.Forms.SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxLanguage), DalvirixLanguage)
        Dim enumCountry As DalvirixCountry = CType(Windows.Forms.SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxCountry), DalvirixCountry)
        ' Set only when the region item's text equals "Latin America" exactly.
        Dim boolLaParts As Boolean = Item.DisplayText = "Latin America"
        ' When all four values already match the globals, the dialog returns Cancel so the caller
        ' applies nothing.
        If enumRegion = DalvirixGlobals.Current.Region AndAlso _
                enumLanguage = DalvirixGlobals.Current.Language AndAlso _
                DalvirixGlobals.Current.IncludeLaParts = boolLaParts AndAlso _
                enumCountry = DalvirixGlobals.Current.Country Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Hide()
        Else
            ' The old region is captured before it is overwritten, so the unit reset below can
            ' detect a change.
            Dim enumOldRegion As DalvirixRegion = DalvirixGlobals.Current.Region
            DalvirixGlobals.Current.Region = CType(Windows.Forms.SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxRegion), DalvirixRegion)
            DalvirixGlobals.Current.Language = CType(Windows.Forms.SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxLanguage), DalvirixLanguage)
            DalvirixGlobals.Current.Country = CType(Windows.Forms.SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxCountry), DalvirixCountry)
            DalvirixGlobals.Current.SetLaParts(boolLaParts)
            ' Default units are saved before LoadUnitsForWin so that the load starts from them.
            If enumRegion <> enumOldRegion Then
                'Units finden wie bei Registry. EU= ISO US
                'Die Units werden dann überschrieben, wenns Settings gibt
                DalvirixGlobals.Current.Units.SaveFlowUnits(FlowWaterUnits.Units.m3h)
                DalvirixGlobals.Current.Units.SaveKvsUnits("True")
                DalvirixGlobals.Current.Units.SavePressureUnits(PressureUnits.Units.kPa)
                DalvirixGlobals.Current.Units.LoadUnitsForWin(DalvirixGlobals.Current)
            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Hide()
        End If
    End Sub

    Private Sub cbxRegion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxRegion.SelectedIndexChanged
        PopulateLanguageComboBox()
    End Sub

    Private Sub btnLanguageExporter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLanguageExporter.Click
        Dim ff As New frmLanguageExporter
        ff.Icon = Me.Icon
        ff.Initialize()
        ' A form shown with ShowDialog is not disposed on close, hence the explicit Dispose.
        ff.ShowDialog()
        ff.Dispose()
    End Sub

    Private Sub cbxLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxLanguage.SelectedIndexChanged
        ' Only the EU label is translated; for any other region the handler does nothing.
        Dim Item As Windows.Forms.SwListBoxItem = CType(cbxRegion.SelectedItem, Windows.Forms.SwListBoxItem)
        If Item.ValueInteger = CInt(DalvirixRegion.EU) Then
            ' The region handler is detached because the remove, add and reselect below would
            ' otherwise repopulate the languages and reset the user's choice to index 0.
            RemoveHandler Me.cbxRegion.SelectedIndexChanged, AddressOf Me.cbxRegion_SelectedIndexChanged
            Dim enumLanguage As DalvirixLanguage = CType(Windows.Forms.SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxLanguage), DalvirixLanguage)
            ' The label is looked up in the newly selected language, for example Deutsch yields
            ' the German text for lblEurope.
            Item.DisplayText = DalvirixTextTranslations.GetText("lblEurope", "", enumLanguage, DalvirixRegion.EU)
            If Item.DisplayText = String.Empty Then
                Item.DisplayText = "Europe"
            End If
            ' Removing and re-adding the same item makes the combo box show the changed
            ' DisplayText.
            cbxRegion.Items.Remove(Item)
            cbxRegion.Items.Add(Item)
            ' Removing the item cleared the selection, so EU is selected again before the handler
            ' is reattached.
            Windows.Forms.SwComboBox.SelectSwListBoxItemIntegerValue(cbxRegion, CInt(DalvirixRegion.EU))
            AddHandler Me.cbxRegion.SelectedIndexChanged, AddressOf Me.cbxRegion_SelectedIndexChanged
        End If
    End Sub
End Class
