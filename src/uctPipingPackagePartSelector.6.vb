' Drives the valve piping package section of a part selector: it loads saved schedule rows back
' into the form for editing, resets the form, and builds the numbered component boxes for the
' chosen valve package. CheckToLoadPackage runs only once the valve, size and location inputs are
' all chosen, then routes by valve body style and location to a setup routine. Each setup routine
' fills the box combos and ends with CheckMandatoryPTPorts. EditValvePackageRow restores saved
' state in dependency order: valve type, then product number and sizes, then accessory boxes, with
' box 1 handled last. The shared state is held in Selected* fields, ValveLocation, ValveType and
' the ScheduleRow link fields.
Imports Aldenor.Data

Partial Public Class uctPipingPackagePartSelector
    Inherits DalvirixPartSelector

    ''' <summary>
    ''' Restores one component box from a saved row. Body end and tail end are matched differently:
    ''' the body end by the display text built from the converted size code plus a space and the
    ''' fitting name, the tail end by numeric size and fitting type. If no item matches, that
    ''' combo's current selection is left as it was.
    ''' </summary>
    Private Sub LoadComponentForEditing(ByVal sRow As ScheduleRow,
                                        ByVal chkComponent As CheckBox,
                                        ByVal chkExtensions As CheckBox,
                                        ByVal chkPtPort As CheckBox,
                                        ByVal cbxBodyEnd As ComboBox,
                                        ByVal cbxTailEnd As ComboBox)


        chkComponent.Checked = True
        ' Only the exact text "Yes" counts as set, so any other stored value, including the empty
        ' default, unchecks the box.
        If sRow.Row.GetStringValue("PipingExtensions", "", "") = "Yes" Then
            chkExtensions.Checked = True
        Else
            chkExtensions.Checked = False
        End If
        If CStr(sRow.Row.Item("PipingComponentPTPort")) = "Yes" Then
            chkPtPort.Checked = True
        Else
            chkPtPort.Checked = False
        End If
        For Each pipingCombo As PipingComboItem In cbxBodyEnd.Items
            If pipingCombo.DisplayText = PipingPackageComponent.ConvertSizeCodeToString(sRow.Row.GetIntegerValue("PipingComponentBodyEndSizeValue", 0, 0)) + " " + sRow.Row.Item("PipingComponentBodyEndFitting").ToString Then
                cbxBodyEnd.SelectedItem = pipingCombo
                Exit For
            End If
        Next

        Dim thisSize As Integer = sRow.Row.GetIntegerValue("PipingComponentTailEndSizeValue", 0, 0)
        Dim thisFitting As String = sRow.Row.GetStringValue("PipingComponentTailEndFitting", "", "")

        ' The first item with the same SizeInt and FittingType wins. A stored size of 0 matches
        ' only an item whose SizeInt is 0.
        For Each pipingCombo As PipingComboItem In cbxTailEnd.Items
            If pipingCombo.SizeInt = thisSize AndAlso pipingCombo.FittingType = thisFitting Then
                cbxTailEnd.SelectedItem = pipingCombo
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the whole valve package editor from a saved schedule row and its accessory rows.
    ''' The steps run in a fixed order because later lookups match against combo lists that earlier
    ''' selections fill.
    ''' </summary>
    Private Sub EditValvePackageRow(ByVal sRow As ScheduleRow)
        Dim accessoryList As ScheduleRowList = sRow.GetCurrentAccessories

        radValvePipingPackage.Checked = True

        For Each valveItem As String In cbxValveType.Items
            If valveItem = CStr(sRow.Row.Item("PipingValveType")) Then
                cbxValveType.SelectedItem = valveItem
                ' The selection handler is invoked directly so the lists that depend on valve type
                ' are refilled before the product number and size matches below run against them.
                cbxValveType_SelectionChanged(New Object(), New EventArgs())
                Exit For
            End If
        Next 'valve type


        ' The raw row value is stored before the combo match, so SelectedValveMfgPtNumber holds
        ' the saved part number even when no list entry matches it.
        SelectedValveMfgPtNumber = sRow.Row.Item("RowMfgPartNumber")
        For Each valveItem As DataRowView In cbxValvePrdNumber.Items
            If valveItem.Row.GetStringValue("MfgPartNumber", "", "") = sRow.Row.GetStringValue("PipingValvePartNumber", "", "") Then
                cbxValvePrdNumber.SelectedItem = valveItem
                Exit For
            End If
        Next 'prdnumber

        ' SelectedRunOutPipeSize and SelectedCoilSize keep the saved value even if no combo item
        ' has that SizeInt. SetDefaultBodySize later reads SelectedCoilSize.
        SelectedRunOutPipeSize = sRow.Row.GetIntegerValue("PipingRunoutPipeSizeValue", 0, 0)
        For Each pipingItem As PipingComboItem In cbxRunOutPipeSize.Items
            If pipingItem.SizeInt = SelectedRunOutPipeSize Then
                cbxRunOutPipeSize.SelectedItem = pipingItem
                Exit For
            End If
        Next 'piping

        SelectedCoilSize = sRow.Row.GetIntegerValue("PipingCoilSizeValue", 0, 0)
        For Each pipingItem As PipingComboItem In cbxCoilSize.Items
            If pipingItem.SizeInt = SelectedCoilSize Then
                cbxCoilSize.SelectedItem = pipingItem
                Exit For
            End If
        Next 'coil size

        ' Any stored location other than "Return" is treated as Supply, including an empty value.
        If CStr(sRow.Row.Item("PipingValveLocation")) = "Return" Then
            radReturn.Checked = True
            ValveLocation = "Return"
        Else
            radSupply.Checked = True
            ValveLocation = "Supply"
        End If

        If CStr(sRow.Row.Item("PipingExtensions")) = "Yes" Then
            chkExternalComponentsRequired.Checked = True
        Else
            chkExternalComponentsRequired.Checked = False
        End If

        Dim thisGpm As Double = sRow.Row.GetDoubleValue("PipingFlowRate", 0, 0)
        ' A zero or missing flow rate leaves UserGPM unchanged. A positive value is stored after
        ' conversion to display units for water.
        If thisGpm > 0 Then
            UserGPM = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(thisGpm, ValveApplicationMode.Water)
        End If

        Dim thisBoxNumber As Integer
        Dim pipingBox As PipingPackageComponent = Nothing
        Dim bypassRow As DataRow = Nothing
        Dim bypassSet As Boolean = False

        ' Each accessory row names its target box by PipingBoxNumber. Box 1 is only remembered
        ' here and applied after the loop. Any other number without a matching box is skipped.
        For Each acc As ScheduleRow In accessoryList
            Dim thisCompomentType As String = acc.Row.GetStringValue("PipingComponentType", "", "")
            thisBoxNumber = acc.Row.GetIntegerValue("PipingBoxNumber", 0, 0)
            pipingBox = GetComponentBox(thisBoxNumber)
            If thisBoxNumber = 1 Then
                'need to do this after valve type has been set
                bypassRow = acc.Row
                bypassSet = True
            Else
                If pipingBox Is Nothing Then Continue For

                With pipingBox
                    .ComponentIsSelected = True
                    .PtPortCheckBox.Checked = acc.Row.GetBooleanValue("PipingComponentPTPort", False, False)
                    .SetCurrentComponentType(thisCompomentType)
                    .SetBodyEndSize(acc.Row.GetIntegerValue("PipingComponentBodyEndSizeValue", 0, 0), acc.Row.GetStringValue("PipingComponentBodyEndFitting", "", ""))
                    .SetTailEndSize(acc.Row.GetIntegerValue("PipingComponentTailEndSizeValue", 0, 0), acc.Row.GetStringValue("PipingComponentTailEndFitting", "", ""))
                End With 'pipingBox
            End If
        Next 'acc

        If bypassSet Then
            ' Box 1 is filled from the deferred row: component type index 0, the hose end size
            ' from the body end size and hose size values, and the current ValveType.
            With Box1Hose
                .ComponentIsSelected = True
                .ComponentTypeComboBox.SelectedIndex = 0
                .SetHoseEndSize(bypassRow.GetIntegerValue("PipingComponentBodyEndSizeValue", 0, 0), bypassRow.GetIntegerValue("PipingComponentHoseSizeValue", 0, 0))
                .ValveType = ValveType
            End With
        Else
            ' Without a saved box 1 row, the second entry is selected when the list has items, and
            ' the selection is cleared when the list is empty.
            If Box1Hose.ComponentTypeComboBox.Items.Count > 0 Then
                Box1Hose.ComponentTypeComboBox.SelectedIndex = 1
            Else
                Box1Hose.ComponentTypeComboBox.SelectedIndex = -1
            End If

        End If

        ' The linked table name is parsed into ScheduleRowTableName and the linked assembly id is
        ' stored next to it. CancelEditScheduleRow resets both.
        Dim t As String = sRow.Row.GetStringValue("PipingPackagedLinkedTableName", "", "")
        Dim tDef As Integer = 0
        Dim def As Boolean = False
        ScheduleRowTableName = SwEnum.Parse(Of ScheduleTableName)(t, tDef, def)
        ScheduleRowAssemblyId = sRow.Row.GetGuidValue("PipingPackagedLinkedAssemblyId")

    End Sub

    ''' <summary>
    ''' Leaves edit mode by disabling the update button and resetting the linked table to Unknown
    ''' and the assembly id to Guid.Empty.
    ''' </summary>
    Public Overrides Sub CancelEditScheduleRow()
        btnUpdateSchedule.Enabled = False
        ScheduleRowTableName = ScheduleTableName.Unknown
        ScheduleRowAssemblyId = Guid.Empty
    End Sub

    ''' <summary>
    ''' Base filters are cleared first, then every local reset runs with SkipImageBuild held True.
    ''' The flag is cleared only after the last reset, so it stays set for every control change
    ''' along the way.
    ''' </summary>
    Public Overrides Sub ClearFormFilters()
        MyBase.ClearFormFilters()
        SkipImageBuild = True
        ReinitializePage()
        ResetApplicationControls()
        ResetPackageCheckboxes()
        ResetPackageComboLists()
        ResetPackagePanels()
        cbxValveType.SelectedIndex = -1
        ' Return is the default valve location after a reset.
        radReturn.Checked = True
        SkipImageBuild = False

    End Sub

    ''' <summary>
    ''' Builds a Hashtable from integer codes to display strings for the size choices of one end of
    ''' a component. A body end yields entries only for Hose with a listed size; any other case
    ''' returns an empty table. For example, a "1-1/4" plus Chr(148) body gets keys 17, 19 and 21
    ''' with the " x 18", " x 24" and " x 36" suffixes.
    ''' </summary>
    Private Function AddToSize(ByVal componentPart As PipingComponentTypes, ByVal displaySize As String, ByVal isBody As Boolean) As Hashtable
        Dim thisList As New Hashtable
        If isBody Then
            Select Case componentPart
                Case PipingComponentTypes.Hose
                    Select Case displaySize
                        Case "1/2" & Chr(148), "3/4" & Chr(148), "1" & Chr(148)
                            thisList.Add(14, displaySize & " x 12" & Chr(148))
                            thisList.Add(17, displaySize & " x 18" & Chr(148))
                            thisList.Add(19, displaySize & " x 24" & Chr(148))
                        Case "1-1/4" & Chr(148), "1-1/2" & Chr(148)
                            thisList.Add(17, displaySize & " x 18" & Chr(148))
                            thisList.Add(19, displaySize & " x 24" & Chr(148))
                            thisList.Add(21, displaySize & " x 36" & Chr(148))
                        Case "2" & Chr(148)
                            thisList.Add(19, displaySize & " x 24" & Chr(148))
                            thisList.Add(21, displaySize & " x 36" & Chr(148))

                    End Select

            End Select
        Else 'tail end
            ' On the tail end every component gets at least one entry. Iso valve, MBV and union
            ' get one M NPT entry, a strainer gets three fitting entries, and anything else gets
            ' the bare size under key 5.
            Select Case componentPart
                Case PipingComponentTypes.Iso_Valve,
                     PipingComponentTypes.MBV,
                     PipingComponentTypes.Union
                    thisList.Add(1, displaySize & " M NPT")

                Case PipingComponentTypes.Strainer
                    thisList.Add(2, displaySize & " F NPT")
                    thisList.Add(3, displaySize & " M NPT")
                    thisList.Add(4, displaySize & " Sweat")

                Case Else
                    thisList.Add(5, displaySize)

            End Select
        End If

        Return thisList
    End Function

    ''' <summary>
    ''' When external components are required, each box whose panel is enabled has its PT port
    ''' forced on, its checkbox locked, and its component marked mandatory. Otherwise boxes 2, 4 and
    ''' 6 lose the mandatory flag, but their checkboxes are not re-enabled here. Box9Bypass is
    ''' marked mandatory in both branches.
    ''' </summary>
    Private Sub CheckMandatoryPTPorts()
        If chkExternalComponentsRequired.Checked Then
            If pnlBox2a.Enabled Then
                chkBox2PTPort.Checked = True
                chkBox2PTPort.Enabled = False
                Box2Union.PTPortIsMandatory = True
            End If

            If pnlBox4a.Enabled Then
                chkBox4PTPort.Checked = True
                chkBox4PTPort.Enabled = False
                Box4.PTPortIsMandatory = True
            End If

            If pnlBox6a.Enabled Then
                chkBox6PTPort.Checked = True
                chkBox6PTPort.Enabled = False
                Box6.PTPortIsMandatory = True
            End If

            Box9Bypass.PTPortIsMandatory = True
        Else
            Box2Union.PTPortIsMandatory = False
            Box4.PTPortIsMandatory = False
            Box6.PTPortIsMandatory = False
            Box9Bypass.PTPortIsMandatory = True

        End If

        ' The check-changed handlers are called with Nothing for sender and args so the current
        ' checkbox state reaches each enabled box, whichever branch ran above.
        If pnlBox2a.Enabled Then chkBox2PTPort_CheckChanged(Nothing, Nothing)
        If pnlBox4a.Enabled Then chkBox4PTPort_CheckChanged(Nothing, Nothing)
        If pnlBox6a.Enabled Then chkBox6PTPort_CheckChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Runs only when the package radio is on and valve size, run-out pipe size and coil size all
    ''' have a selection. Partial input returns without changing the boxes.
    ''' </summary>
    Private Sub CheckToLoadPackage()
        If radValvePipingPackage.Checked _
            And cbxValveSize.SelectedIndex > -1 _
            And cbxRunOutPipeSize.SelectedIndex > -1 _
            And cbxCoilSize.SelectedIndex > -1 _
            And (radReturn.Checked Or radSupply.Checked) Then
            ClearBoxErrors()

            ' The two group captions swap with the valve location, so grpReturn always shows the
            ' side where the valve sits.
            If radReturn.Checked Then
                ValveLocation = "Return"
                grpReturn.Text = "Return Side"
                grpSupply.Text = "Supply Side"
            Else
                ValveLocation = "Supply"
                grpReturn.Text = "Supply Side"
                grpSupply.Text = "Return Side"
            End If

            ' The package panel is hidden while the boxes are rebuilt and shown again at the end.
            ' The bypass group is hidden here and shown again only for the three-way CCV case.
            pnlHidePackageSelection.Visible = False
            grpBypass.Visible = False

            SetupHose()
            ' Routing: PICCV goes to its own return or supply setup. A two-way CCV and Zone both
            ' use the CCV2 packages, differing only in ValveType. Any other CCV pattern becomes
            ' CCV3 with the bypass group shown. ValveType is set and pushed to the boxes before
            ' each setup routine runs.
            Select Case SelectedValveBodyStyle
                Case ValveBodyStyle.PICCV
                    ValveType = "PICCV"
                    UpdateValveTypeInBoxes()
                    If ValveLocation = "Return" Then
                        SelectedPackageType = ValvePackages.PICCVReturn
                        SetupPICCVReturn()
                    Else
                        SelectedPackageType = ValvePackages.PICCVSupply
                        SetupPICCVSupply()
                    End If
                Case ValveBodyStyle.CCV
                    If SelectedValvePattern = ValvePattern.TwoWay Then
                        ValveType = "CCV"
                        UpdateValveTypeInBoxes()
                        'CCV2
                        If ValveLocation = "Return" Then
                            SelectedPackageType = ValvePackages.CCVZone2WayReturn
                            SetupCCV2Return()
                        Else
                            SelectedPackageType = ValvePackages.CCVZone2WaySupply
                            SetupCCV2Supply()

                        End If

                    Else 'butterfly - CCV3
                        ValveType = "CCV3"
                        grpBypass.Visible = True
                        UpdateValveTypeInBoxes()
                        If ValveLocation = "Return" Then
                            SelectedPackageType = ValvePackages.CCV3WayReturn
                            SetupCCV3Return()
                        Else 'supply
                            SelectedPackageType = ValvePackages.CCV3WaySupply
                            SetupCCV3Supply()


                        End If
                    End If

                Case ValveBodyStyle.Zone
                    ValveType = "ZONE"
                    UpdateValveTypeInBoxes()
                    If ValveLocation = "Return" Then
                        SelectedPackageType = ValvePackages.CCVZone2WayReturn
                        SetupCCV2Return()
                    Else
                        SelectedPackageType = ValvePackages.CCVZone2WaySupply
                        SetupCCV2Supply()
                    End If

            End Select

            ' After setup, every component that has a PT port checkbox starts with it checked.
            For Each pkgComponent As PipingPackageComponent In PipingComponents

                If pkgComponent.PtPortCheckBox Is Nothing Then
                Else
                    pkgComponent.PtPortCheckBox.Checked = True

                End If
            Next

            ' Box 2's body end defaults to the coil size with a Sweat fitting.
            SetDefaultBodySize(Box2Union.BodyEndSizeComboBox)
            pnlHidePackageSelection.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Selects the first item whose SizeInt equals SelectedCoilSize and whose fitting is "Sweat".
    ''' If none matches, the combo's selection is left unchanged.
    ''' </summary>
    Private Sub SetDefaultBodySize(ByVal cbxBodySize As ComboBox)
        For Each cItem As PipingComboItem In cbxBodySize.Items
            Dim itemText As String = cItem.ToString
            If cItem.SizeInt = SelectedCoilSize _
            AndAlso cItem.FittingType = "Sweat" Then
                cbxBodySize.SelectedItem = cItem
                Exit For
            End If

        Next 'pipingCombo
    End Sub

    ''' <summary>
    ''' The level cascades downward. Level 4 also clears the product number list, levels 2 and up
    ''' clear the run-out pipe size, and levels 1 and up clear the coil size. For example, level 3
    ''' clears run-out and coil but keeps product numbers, and 0 or below clears nothing.
    ''' </summary>
    Private Sub ClearBoxes(ByVal thisLevel As Integer)
        If thisLevel = 4 Then 'package type
            cbxValvePrdNumber.DataSource = Nothing
            cbxValvePrdNumber.Text = String.Empty
        End If

        If thisLevel >= 2 Then 'valve size
            cbxRunOutPipeSize.Items.Clear()
            cbxRunOutPipeSize.Text = String.Empty
        End If

        If thisLevel >= 1 Then 'pipe size
            cbxCoilSize.Items.Clear()
            cbxCoilSize.Text = String.Empty
        End If
    End Sub 'ClearBoxes

    ''' <summary>
    ''' Makes a component-body item with no display text. FillComponentCombobox sets the text when
    ''' the item is added.
    ''' </summary>
    Private Function CreateComponentComboItem(ByVal pipingComponent As PipingComponentTypes) As PipingComboItem
        Dim itemComboItem As New PipingComboItem
        With itemComboItem
            .ComboItemType = ComboListType.ComponentBody
            .ComponentType = pipingComponent
        End With
        Return itemComboItem
    End Function

    Private Sub DeselectBoxes()
        Box1Hose.ComponentIsSelected = False
        Box2Union.ComponentIsSelected = False
        Box3.ComponentIsSelected = False
        Box4.ComponentIsSelected = False
        Box6.ComponentIsSelected = False
        Box9Bypass.ComponentIsSelected = False
    End Sub

    ''' <summary>
    ''' Sets the inclusive size window from a start value, then clamps it to 1 through 6. For
    ''' example, start 5 with All gives 5 to 10, clamped to 5 to 6. Start 2 with Down2 gives 0 to 2,
    ''' clamped to 1 to 2. If no case matches, the caller's incoming values are only clamped.
    ''' </summary>
    Private Sub GetSizeRange(ByVal intBegin As Integer, ByVal rangeType As ComponentEndSizeRanges, ByRef intMinSize As Integer, ByRef intMaxSize As Integer)
        Select Case rangeType
            Case ComponentEndSizeRanges.All
                intMinSize = intBegin
                intMaxSize = intBegin + 5
            Case ComponentEndSizeRanges.One
                intMaxSize = intBegin
                intMinSize = intBegin
            Case ComponentEndSizeRanges.Down1
                intMinSize = intBegin - 1
                intMaxSize = intBegin
            Case ComponentEndSizeRanges.Down2
                intMinSize = intBegin - 2
                intMaxSize = intBegin
            Case ComponentEndSizeRanges.Up1
                intMaxSize = intBegin + 1
                intMinSize = intBegin
            Case ComponentEndSizeRanges.Up2
                intMaxSize = intBegin + 2
                intMinSize = intBegin
        End Select
        intMinSize = Math.Max(intMinSize, 1)
        intMaxSize = Math.Min(intMaxSize, 6)
    End Sub

    ''' <summary>
    ''' Replaces the combo contents and sets each item's display text on the way in. A single item
    ''' is auto-selected; several items leave no selection and show the "Pick Part" prompt. An empty
    ''' list leaves the combo cleared.
    ''' </summary>
    Private Sub FillComponentCombobox(ByVal componentList As List(Of PipingComboItem), ByVal thisComboBox As ComboBox)
        thisComboBox.SelectedIndex = -1
        thisComboBox.Items.Clear()
        For Each pipingComboItem As PipingComboItem In componentList
            pipingComboItem.SetDisplayText()
            thisComboBox.Items.Add(pipingComboItem)
        Next
        If componentList.Count > 0 AndAlso thisComboBox.Items.Count > 0 Then
            If thisComboBox.Items.Count = 1 Then
                thisComboBox.SelectedIndex = 0
            Else
                thisComboBox.SelectedIndex = -1
                thisComboBox.Text = "Pick Part"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds a size combo from the clamped range, taking each size's label from the lookup table
    ''' named by SizePropertyName. The previous selection is captured before Clear and restored by
    ''' matching display text. A single-entry list is always auto-selected instead.
    ''' </summary>
    Private Sub FillSizeDataNoDB(ByVal cbx As ComboBox, ByVal componentType As PipingComponentTypes, ByVal intStartValue As Integer, ByVal thisRange As ComponentEndSizeRanges, ByVal isBody As Boolean)
        Dim selectedComboValue As PipingComboItem = Nothing

        If cbx.SelectedIndex >= 0 Then
            selectedComboValue = CType(cbx.SelectedItem, PipingComboItem)
        End If
        cbx.Items.Clear()

        Dim intMin As Integer
        Dim intMax As Integer

        GetSizeRange(intStartValue, thisRange, intMin, intMax)

        Dim sizeTable As Aldenor.Dalvirix.Data.LookUpTable = Aldenor.Dalvirix.Data.LookUpTableDictionary.FindLookUpTable(SizePropertyName)

        For thisSize As Integer = intMin To intMax
            ' Display text is taken only from the lookup's DefaultDisplayText, so two sizes are
            ' treated as the same selection whenever their labels match.
            Dim sizeLookup As Aldenor.Dalvirix.Data.LookUpValue = sizeTable.FindByValue(thisSize)
            Dim objNewComboItem As New PipingComboItem
            With objNewComboItem
                .SizeInt = thisSize
                .SizeStr = sizeLookup.DefaultDisplayText
                .DisplayText = .SizeStr
            End With
            cbx.Items.Add(objNewComboItem)
        Next 'thisSize

        If cbx.Items.Count = 1 Then
            cbx.SelectedIndex = 0
        ElseIf Not selectedComboValue Is Nothing Then
            For Each cItem As PipingComboItem In cbx.Items
                If cItem.DisplayText = selectedComboValue.DisplayText Then
                    cbx.SelectedItem = cItem
                    Exit For
                End If
            Next
        Else
            cbx.SelectedIndex = -1

        End If

    End Sub 'FillSizeDataNoDB

    ''' <summary>
    ''' In this function userGPM is the parameter, not the UserGPM property, because VB names are
    ''' case-insensitive and the parameter shadows it. The function returns the Venturi value of the
    ''' first row matching the part number, MBV size and a GPM range that contains the flow, or 0.0
    ''' when nothing matches.
    ''' </summary>
    Private Function GetVenturiNumber(ByVal thisMbvSize As Integer, ByVal userGPM As Double) As Double
        Dim thisValvePartNumber As String = SelectedValveMfgPtNumber
        ' One trailing "B" is dropped before the lookup. For example, "X12B" gives 4 = 4 for
        ' position and length and becomes "X12", while "XB12" is kept as is.
        If InStrRev(thisValvePartNumber, "B") = thisValvePartNumber.Length Then thisValvePartNumber = Strings.Left(thisValvePartNumber, thisValvePartNumber.Length - 1)
        ' Single quotes in the part number are doubled for the filter literal. GPM is formatted
        ' with the invariant culture so the decimal separator is always a period, and both range
        ' bounds are inclusive.
        Dim filterString As String = "ValveMfgPartNumber = '" + Replace(thisValvePartNumber, "'", "''") + "' AND mbvSize = " + CStr(thisMbvSize) + " AND (GpmMin <= " + userGPM.ToString(System.Globalization.CultureInfo.InvariantCulture) + " AND GpmMax >= " + userGPM.ToString(System.Globalization.CultureInfo.InvariantCulture) + ")"
        Dim dv As DataView = MbvVenturiDataTable.DefaultView
        ' The filter is set on the table's shared DefaultView and stays applied after this
        ' function returns.
        dv.RowFilter = filterString
        If dv.Count = 0 Then
            Return 0.0
        Else
            Dim dr As DataRow = dv(0).Row
            Return dr.GetDoubleValue("Venturi", 0, 0)
        End If

    End Function

    ''' <summary>
    ''' Returns the application inputs to their start state. The dependent size combos are disabled
    ''' until a valve choice enables them again, while the GPM box stays editable.
    ''' </summary>
    Private Sub ResetApplicationControls()
        cbxValveType.SelectedIndex = -1
        cbxValvePrdNumber.DataSource = Nothing
        cbxValvePrdNumber.SelectedIndex = -1
        cbxValvePrdNumber.Text = ""
        cbxValveSize.SelectedIndex = -1
        cbxRunOutPipeSize.SelectedIndex = -1
        cbxCoilSize.SelectedIndex = -1
        chkExternalComponentsRequired.Checked = False
        txtUserGPM.Text = String.Empty
        lblGPMRange.Text = String.Empty
        cbxValveSize.Enabled = False
        cbxRunOutPipeSize.Enabled = False
        cbxCoilSize.Enabled = False
        txtUserGPM.Enabled = True
        btnUpdateSchedule.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the box data sources first, then restores the prompt texts, then disables the panels.
    ''' </summary>
    Private Sub ResetPackageControls()
        ResetPackageComboLists()
        ResetPackageComboText()
        ResetPackagePanels()
    End Sub

    Private Sub ResetPackageCheckboxes()

        chkBox2PTPort.Checked = False
        chkBox4PTPort.Checked = False
        chkBox6PTPort.Checked = False
        chkBox9PTPort.Checked = False

    End Sub

    Private Sub ResetPackageComboLists()
        cbxBox1Component.DataSource = Nothing
        cbxBox1HoseSize.DataSource = Nothing
        cbxBox2BodyEnd.DataSource = Nothing
        cbxBox2Component.DataSource = Nothing
        cbxBox2TailEnd.DataSource = Nothing
        cbxBox4BodyEnd.DataSource = Nothing
        cbxBox4Component.DataSource = Nothing
        cbxBox4TailEnd.DataSource = Nothing
        cbxBox6BodyEnd.DataSource = Nothing
        cbxBox6Component.DataSource = Nothing
        cbxBox6TailEnd.DataSource = Nothing
        cbxBox9BodyEnd.DataSource = Nothing
        cbxBox9Component.DataSource = Nothing
        cbxBox9TailEnd.DataSource = Nothing
    End Sub 'ResetPackageComboLists

    Private Sub ResetPackageComboText()
        Dim pickPart As String = "Pick Part"
        Dim pickUnion As String = "Pick union size"
        Dim bodyEnd As String = "Body End"
        Dim tailEnd As String = "Tail End"

        cbxBox1Component.Text = pickPart
        cbxBox1HoseSize.Text = pickUnion
        cbxBox2BodyEnd.Text = bodyEnd
        cbxBox2Component.Text = pickPart
        cbxBox2TailEnd.Text = tailEnd
        cbxBox4BodyEnd.Text = bodyEnd
        cbxBox4Component.Text = pickPart
        cbxBox4TailEnd.Text = tailEnd
        cbxBox6BodyEnd.Text = bodyEnd
        cbxBox6Component.Text = pickPart
        cbxBox6TailEnd.Text = tailEnd
        cbxBox9BodyEnd.Text = bodyEnd
        cbxBox9Component.Text = pickPart
        cbxBox9TailEnd.Text = tailEnd
    End Sub

    ''' <summary>
    ''' Every box panel stays visible but disabled, and the package area as a whole is hidden until
    ''' CheckToLoadPackage shows it.
    ''' </summary>
    Private Sub ResetPackagePanels()
        pnlBox1a.Enabled = False
        pnlBox1a.Visible = True

        pnlBox2a.Enabled = False
        pnlBox2a.Visible = True
        pnlBox2b.Enabled = False

        pnlBox4a.Enabled = False
        pnlBox4a.Visible = True
        pnlBox4b.Enabled = False

        pnlBox6a.Enabled = False
        pnlBox6a.Visible = True
        pnlBox6b.Enabled = False

        pnlBox9a.Enabled = False
        pnlBox9a.Visible = True
        pnlBox9b.Enabled = False

        pnlHidePackageSelection.Visible = False
    End Sub 'ResetPackagePanels

    ''' <summary>
    ''' Box 1 offers Hose and No_Hose. With two entries FillComponentCombobox selects neither, and
    ''' the hose's body end list is emptied.
    ''' </summary>
    Private Sub SetupHose()

        Dim pipingComboItems As New List(Of PipingComboItem)
        pipingComboItems.Add(CreateComponentComboItem(PipingComponentTypes.Hose))
        pipingComboItems.Add(CreateComponentComboItem(PipingComponentTypes.No_Hose))
        FillComponentCombobox(pipingComboItems, cbxBox1Component)
        UpdatePanels(1, pipingComboItems.Count, False)
        Box1Hose.ComponentIsSelected = False
        Box1Hose.BodyEndSizeComboBox.Items.Clear()
        Box1Hose.BodyEndSizeComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Two-way return layout: box 2 has only a union, box 4 only an MBV, box 6 a choice of strainer
    ''' or isolation valve, and box 9 nothing. The single-choice combos are auto-selected by
    ''' FillComponentCombobox.
    ''' </summary>
    Private Sub SetupCCV2Return()
        DeselectBoxes()
        Dim pipingComboItems As New List(Of PipingComboItem)
        pipingComboItems.Add(CreateComponentComboItem(PipingComponentTypes.Union))
        FillComponentCombobox(pipingComboItems, cbxBox2Component)

        UpdatePanels(2, pipingComboItems.Count, False)

        Box2Union.ComponentIsSelected = True

        pipingComboItems.Clear()
        pipingComboItems.Add(CreateComponentComboItem(PipingComponentTypes.MBV))
        ' The MBV's PT port is forced on and locked before box 4 is filled.
        chkBox4PTPort.Checked = True
        chkBox4PTPort.Enabled = False

        FillComponentCombobox(pipingComboItems, cbxBox4Component)
        UpdatePanels(4, pipingComboItems.Count, False)

        Box4.ComponentIsSelected = True

        pipingComboItems.Clear()
        pipingComboItems.Add(CreateComponentComboItem(PipingComponentTypes.Strainer))
        pipingComboItems.Add(CreateComponentComboItem(PipingComponentTypes.Iso_Valve))
        FillComponentCombobox(pipingComboItems, cbxBox6Component)
        UpdatePanels(6, pipingComboItems.Count, False)

        ' Box 6 starts unselected because its two choices need a pick from the user.
        Box6.ComponentIsSelected = False

        pipingComboItems.Clear()
        ' Box 9 is filled with an empty list, which clears its combo and leaves no selection.
        FillComponentCombobox(pipingComboItems, cbxBox9Component)
        UpdatePanels(9, pipingComboItems.Count, False)
        Box9Bypass.ComponentIsSelected = False

        ' Mandatory PT port rules run last, once the box panels have been set for this layout.
        CheckMandatoryPTPorts()
    End Sub


End Class
