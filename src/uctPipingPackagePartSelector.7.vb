' Sets up and validates a piping package selector. Each Setup routine resets the boxes, fills the
' component lists of boxes 2, 4, 6 and 9, and sizes their panels by how many choices each box has.
' When a box's component changes, UpdateComponentBox works out end-size ranges from the gaps
' between the valve body, run-out pipe and coil sizes, refills the end-size lists and rebuilds the
' image. ValidateSelections checks either the boxed package or the body package's ticked
' components, and shows translated messages on failure.
Partial Public Class uctPipingPackagePartSelector
    Inherits DalvirixPartSelector


#Region " Display Starting Setup "

#Region " Piping Packages "

    ''' <summary>
    ''' Box 2 is fixed to a union, box 4 offers an isolation valve or a strainer, and box 6 holds an
    ''' MBV with its PT port pre-ticked. Box 9 is left empty, so its panel hides and it counts as
    ''' unselected.
    ''' </summary>
    Private Sub SetupCCV2Supply()

        ' Every Setup routine calls this first, and all the selections below are applied after it.
        DeselectBoxes()
        ' box 1 is not used

        Dim chkAdder As New List(Of PipingComboItem)
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Union))
        FillComponentCombobox(chkAdder, Me.cbxBox2Component)
        UpdatePanels(2, chkAdder.Count, False)
        Me.Box2Union.ComponentIsSelected = True

        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Iso_Valve))
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Strainer))
        FillComponentCombobox(chkAdder, Me.cbxBox4Component)
        UpdatePanels(4, chkAdder.Count, False)
        Me.Box4.ComponentIsSelected = True

        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.MBV))
        ' The box is ticked before FillComponentCombobox, so the box 6 fill runs with the PT port
        ' already on.
        Me.chkBox6PTPort.Checked = True
        FillComponentCombobox(chkAdder, Me.cbxBox6Component)
        UpdatePanels(6, chkAdder.Count, False)
        Me.Box6.ComponentIsSelected = True

        ' Clearing without adding leaves an empty list, so UpdatePanels(9, 0) disables and hides
        ' box 9's panel.
        chkAdder.Clear()
        FillComponentCombobox(chkAdder, Me.cbxBox9Component)
        UpdatePanels(9, chkAdder.Count, False)
        Me.Box9Bypass.ComponentIsSelected = False

        ' Runs last, after every box has its component and PT port state.
        CheckMandatoryPTPorts()
    End Sub


    ''' <summary>
    ''' Same box pattern, but the MBV moves to box 4 with its PT port pre-ticked and box 6 offers a
    ''' strainer or an isolation valve. Box 9 gets an isolation valve and is marked selected, so
    ''' ValidateSelections requires it for this package.
    ''' </summary>
    Private Sub SetupCCV3Return()

        DeselectBoxes()
        'Setup all of the text

        'Box 1 is not visible

        ' ALWAYS UNION
        Dim chkAdder As New List(Of PipingComboItem)
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Union))
        FillComponentCombobox(chkAdder, Me.cbxBox2Component)
        UpdatePanels(2, chkAdder.Count, False)
        Me.Box2Union.ComponentIsSelected = True

        ' ALWAYS MBV
        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.MBV))
        Me.chkBox4PTPort.Checked = True
        FillComponentCombobox(chkAdder, Me.cbxBox4Component)
        UpdatePanels(4, chkAdder.Count, False)
        Me.Box4.ComponentIsSelected = True

        ' ALWAYS STRAINER/ISO
        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Strainer))
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Iso_Valve))
        FillComponentCombobox(chkAdder, Me.cbxBox6Component)
        UpdatePanels(6, chkAdder.Count, False)
        Me.Box6.ComponentIsSelected = True

        ' ALWAYS ISO
        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Iso_Valve))
        FillComponentCombobox(chkAdder, Me.cbxBox9Component)
        UpdatePanels(9, chkAdder.Count, False)
        Me.Box9Bypass.ComponentIsSelected = True

        CheckMandatoryPTPorts()
    End Sub

    ''' <summary>
    ''' Same layout as the CCV2 supply, except that box 9 gets an isolation valve whose PT port is
    ''' forced off and locked.
    ''' </summary>
    Private Sub SetupCCV3Supply()

        DeselectBoxes()
        ' Setup all the text
        ' Box 1 is not visible

        ' PRE CONFIGURED - DO NOT CHANGE
        ' ALWAYS UNION
        Dim chkAdder As New List(Of PipingComboItem)
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Union))
        FillComponentCombobox(chkAdder, Me.cbxBox2Component)
        UpdatePanels(2, chkAdder.Count, False)
        Me.Box2Union.ComponentIsSelected = True

        ' PRE CONFIGURED - DO NOT CHANGE
        ' either ISO or STRAINER
        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Iso_Valve))
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Strainer))
        FillComponentCombobox(chkAdder, Me.cbxBox4Component)
        UpdatePanels(4, chkAdder.Count, False)
        Me.Box4.ComponentIsSelected = True

        ' PRE CONFIGURED - DO NOT CHANGE
        ' ALWAYS MBV. IMPORTANT: DONE BEFORE ALL PT Ports
        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.MBV))
        FillComponentCombobox(chkAdder, Me.cbxBox6Component)
        UpdatePanels(6, chkAdder.Count, False)
        Me.Box6.ComponentIsSelected = True

        ' PRE CONFIGURED - DO NOT CHANGE
        ' ALWAYS ISO
        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Iso_Valve))
        FillComponentCombobox(chkAdder, Me.cbxBox9Component)
        UpdatePanels(9, chkAdder.Count, False)
        ' These are set after UpdatePanels, so the user cannot add a PT port to box 9 for this
        ' package.
        Me.chkBox9PTPort.Checked = False
        Me.chkBox9PTPort.Enabled = False
        Me.Box9Bypass.ComponentIsSelected = True

        CheckMandatoryPTPorts()
    End Sub

    ''' <summary>
    ''' Box 6 gets a two-item list but starts unselected, so the user must pick one before
    ''' validation passes. Box 9 is emptied and hidden.
    ''' </summary>
    Private Sub SetupPICCVReturn()

        DeselectBoxes()
        ' Setup all the text
        ' Box 1 is not visible        

        ' ALWAYS UNION
        Dim chkAdder As New List(Of PipingComboItem)
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Union))
        FillComponentCombobox(chkAdder, Me.cbxBox2Component)
        UpdatePanels(2, chkAdder.Count, True)
        Me.Box2Union.ComponentIsSelected = True

        ' Always ISO
        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Iso_Valve))
        FillComponentCombobox(chkAdder, Me.cbxBox4Component)
        UpdatePanels(4, chkAdder.Count, False)
        Me.Box4.ComponentIsSelected = True

        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Iso_Valve))
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Strainer))
        FillComponentCombobox(chkAdder, Me.cbxBox6Component)
        UpdatePanels(6, chkAdder.Count, False)
        Me.Box6.ComponentIsSelected = False

        chkAdder.Clear()
        FillComponentCombobox(chkAdder, Me.cbxBox9Component)
        UpdatePanels(9, chkAdder.Count, False)
        Me.Box9Bypass.ComponentIsSelected = False

        CheckMandatoryPTPorts()
    End Sub

    ''' <summary>
    ''' Here box 4 holds the two-item choice and starts unselected, while box 6 is fixed to an
    ''' isolation valve.
    ''' </summary>
    Private Sub SetupPICCVSupply()

        DeselectBoxes()
        ' Box 1 is not visible

        ' Always Union
        Dim chkAdder As New List(Of PipingComboItem)
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Union))
        FillComponentCombobox(chkAdder, Me.cbxBox2Component)
        UpdatePanels(2, chkAdder.Count, False)
        Me.Box2Union.ComponentIsSelected = True

        'both then
        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Iso_Valve))
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Strainer))
        FillComponentCombobox(chkAdder, Me.cbxBox4Component)
        UpdatePanels(4, chkAdder.Count, False)
        Me.Box4.ComponentIsSelected = False

        chkAdder.Clear()
        chkAdder.Add(CreateComponentComboItem(PipingComponentTypes.Iso_Valve))
        FillComponentCombobox(chkAdder, Me.cbxBox6Component)
        UpdatePanels(6, chkAdder.Count, False)
        Me.Box6.ComponentIsSelected = True

        chkAdder.Clear()
        FillComponentCombobox(chkAdder, Me.cbxBox9Component)
        UpdatePanels(9, chkAdder.Count, False)

        Me.Box9Bypass.ComponentIsSelected = False
        CheckMandatoryPTPorts()
    End Sub


    ''' <summary>
    ''' Refills a box's end-size lists after its component changes. When a component is chosen, the
    ''' box number decides which sizes bound each end. When none is chosen, both end sizes are
    ''' cleared and panel B is disabled. The image is rebuilt in both cases.
    ''' </summary>
    Private Sub UpdateComponentBox(ByVal box As PipingPackageComponent, ByVal boolIsBody As Boolean)
        ' Update the component lists according to the previous lists
        ' and when the components are altered

        Dim intCurrentComponentSize As Integer = Me.SelectedValveBodySize
        ' Unknown means that end's list is not refilled below.
        Dim leftRange As ComponentEndSizeRanges = ComponentEndSizeRanges.Unknown
        Dim rightRange As ComponentEndSizeRanges = ComponentEndSizeRanges.Unknown
        Dim leftCurrentSize As Integer = 0
        Dim rightCurrentSize As Integer = 0

        If box.ComponentTypeComboBox.SelectedIndex <> -1 Then
            box.ComponentIsSelected = True


            Select Case box.BoxNumber
                Case 2
                    ' Example: coil size 5 and body size 4 give a difference of 1, so the body end
                    ' gets Up1. The tail end is fixed at One, anchored to the body size.
                    leftRange = Me.GetComponentRange(Me.SelectedCoilSize, Me.SelectedValveBodySize)
                    rightRange = ComponentEndSizeRanges.One
                    rightCurrentSize = Me.SelectedValveBodySize

                Case 4
                    leftRange = Me.GetComponentRange(Me.SelectedRunOutPipeSize, Me.SelectedValveBodySize)
                    rightRange = ComponentEndSizeRanges.One
                    rightCurrentSize = Me.SelectedValveBodySize

                ' The body end and the tail end share one component box, and boolIsBody picks
                ' which end is refilled.
                Case 6, 7
                    If boolIsBody Then
                        ' box 6 or body end
                        leftRange = Me.GetComponentRange(intCurrentComponentSize, Me.SelectedRunOutPipeSize)
                        intCurrentComponentSize = Me.SelectedRunOutPipeSize
                    Else
                        ' box 7 or tail end
                        rightRange = Me.GetComponentRange(intCurrentComponentSize, Me.SelectedCoilSize)
                        intCurrentComponentSize = Me.SelectedCoilSize
                        ' The chosen body end size is passed on, so the tail list is filled
                        ' relative to it.
                        leftCurrentSize = box.BodyEndSize
                    End If

                ' Box 9 keeps the valve body size as its current size and uses the One range on
                ' both ends.
                Case 9
                    leftRange = ComponentEndSizeRanges.One
                    rightRange = ComponentEndSizeRanges.One
            End Select

            ' A size gap of more than two steps gives Unknown and skips the refill, so this method
            ' leaves that list untouched.
            If leftRange <> ComponentEndSizeRanges.Unknown Then
                FillBodyEndSizeDataFromDb(box.BodyEndSizeComboBox, intCurrentComponentSize,
                                          leftRange, box.ComponentType,
                                          Me.chkExternalComponentsRequired.Checked,
                                          box.PTPortSelected, rightCurrentSize)
            End If

            If rightRange <> ComponentEndSizeRanges.Unknown Then
                FillTailEndSizeDataFromDb(box.TailEndSizeComboBox, intCurrentComponentSize,
                                          rightRange, box.ComponentType,
                                          Me.chkExternalComponentsRequired.Checked,
                                          box.PTPortSelected, leftCurrentSize)
            End If

            box.PanelB.Enabled = True
        Else
            box.BodyEndSizeComboBox.SelectedIndex = -1
            box.TailEndSizeComboBox.SelectedIndex = -1
            box.PanelB.Enabled = False
        End If

        ' Runs whether or not a component is selected, so the image always matches the box's
        ' latest state.
        BuildImage()
    End Sub

#End Region


    ''' <summary>
    ''' Maps the difference left minus right to a range. For example, left 3 and right 5 give -2,
    ''' which is Down2. A gap of 3 or more in either direction gives Unknown.
    ''' </summary>
    Private Function GetComponentRange(ByVal intLeftSize As Integer, ByVal intRightSize As Integer) _
                As ComponentEndSizeRanges

        Select Case intLeftSize - intRightSize
            Case -2
                Return ComponentEndSizeRanges.Down2
            Case -1
                Return ComponentEndSizeRanges.Down1
            Case 0
                Return ComponentEndSizeRanges.One
            Case 1
                Return ComponentEndSizeRanges.Up1
            Case 2
                Return ComponentEndSizeRanges.Up2
            Case Else
                Return ComponentEndSizeRanges.Unknown
        End Select

    End Function


    ''' <summary>
    ''' Sets a box's panels by its choice count: 0 disables and hides panel a, 1 enables both
    ''' panels, and 2 enables panel a but disables panel b. Counts above 2, and box numbers other
    ''' than 1, 2, 4, 6 and 9, change nothing.
    ''' </summary>
    Private Sub UpdatePanels(ByVal thisDisplayBox As Integer, ByVal thisItemCount As Integer, _
                             ByVal isValveText As Boolean)

        'Depending on how things are configured, enabled or disable the drp downlists
        Select Case thisDisplayBox
            Case 1
                'BOX 1 = Hose
                Dim intBox1Count As Integer = thisItemCount
                ' Box 1 treats one and two items alike, and disables the hose size list whenever
                ' the panel is shown.
                Select Case intBox1Count
                    Case 0
                        Me.pnlBox1a.Enabled = False
                        Me.pnlBox1a.Visible = False

                    Case 1, 2
                        Me.pnlBox1a.Enabled = True
                        Me.cbxBox1HoseSize.Enabled = False
                        Me.pnlBox1a.Visible = True
                End Select

            Case 2
                'BOX 2 = UNION
                Select Case thisItemCount

                    Case 0
                        Me.pnlBox2a.Enabled = False
                        Me.pnlBox2a.Visible = False

                    Case 1
                        Me.pnlBox2a.Enabled = True
                        Me.pnlBox2b.Enabled = True
                        Me.pnlBox2a.Visible = True

                    Case 2
                        Me.pnlBox2a.Enabled = True
                        Me.pnlBox2b.Enabled = False
                        Me.pnlBox2a.Visible = True

                End Select

            Case 4
                'BOX 4 = 3way
                Select Case thisItemCount
                    Case 0
                        Me.pnlBox4a.Enabled = False
                        Me.pnlBox4a.Visible = False

                    Case 1
                        Me.pnlBox4a.Enabled = True
                        Me.pnlBox4b.Enabled = True
                        Me.pnlBox4a.Visible = True

                    Case 2
                        Me.pnlBox4a.Enabled = True
                        Me.pnlBox4b.Enabled = False
                        Me.pnlBox4a.Visible = True

                End Select

            Case 6
                'BOX 6 = Coil
                Select Case thisItemCount
                    Case 0
                        Me.pnlBox6a.Enabled = False
                        Me.pnlBox6a.Visible = False

                    Case 1
                        Me.pnlBox6a.Enabled = True
                        Me.pnlBox6b.Enabled = True
                        Me.pnlBox6a.Visible = True


                    Case 2
                        Me.pnlBox6a.Enabled = True
                        Me.pnlBox6b.Enabled = False


                End Select

            Case 9
                'BOX 9 = 3 way bypass
                Select Case thisItemCount
                    Case 0
                        Me.pnlBox9a.Enabled = False
                        Me.pnlBox9a.Visible = False

                    Case 1
                        Me.pnlBox9a.Enabled = True
                        Me.pnlBox9b.Enabled = True
                        Me.pnlBox9a.Visible = True

                    Case 2
                        Me.pnlBox9a.Enabled = True
                        Me.pnlBox9b.Enabled = False
                        Me.pnlBox9a.Visible = True

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Marks the PT port as mandatory exactly when external components are required, then rebuilds
    ''' the image.
    ''' </summary>
    Private Sub UpdatePTPorts(ByVal thisBox As PipingPackageComponent, ByVal thisChkBox As CheckBox)
        With thisBox
            If Me.chkExternalComponentsRequired.Checked = True Then
                .PTPortIsMandatory = True
            Else
                .PTPortIsMandatory = False
            End If
        End With

        ' BUILDIMAGE PROCEDURES HERE
        Me.BuildImage()

    End Sub

    ''' <summary>
    ''' Copies this control's ValveType to every component box.
    ''' </summary>
    Private Sub UpdateValveTypeInBoxes()
        For Each Box As PipingPackageComponent In Me.PipingComponents
            Box.ValveType = ValveType
        Next
    End Sub


#End Region


#Region " Utility Functions "

    ''' <summary>
    ''' Returns True when the current selections can be accepted. Shading is cleared first, so only
    ''' errors from this pass are shown.
    ''' </summary>
    Private Function ValidateSelections() As Boolean

        ' Reset Error shading
        ClearBoxErrors()

        Dim dblGPM As Double = 0

        Dim strError As String

        If radValvePipingPackage.Checked Then
            ' if valve piping package is selected
            If Me.cbxCoilSize.SelectedIndex < 0 Then
                Return False
            End If

            ' validate if all package components are selected correctly.
            Dim box1IsValid As Boolean = False
            Dim box2IsValid As Boolean = False
            Dim box4IsValid As Boolean = False
            Dim box6IsValid As Boolean = False
            Dim box9IsValid As Boolean = False

            Dim flowValid As Boolean = True

            ' The flow rate is checked only when an MBV sits in box 4 or box 6.
            If (Me.Box6.ComponentType = PipingComponentTypes.MBV OrElse _
                   Me.Box4.ComponentType = PipingComponentTypes.MBV) Then
                ' validate flow rate
                Dim dblUserGPM As Double = Me.UserGPM
                ' Example: with GPMmin 0 and GPMmax 0, a user value of 0 fails this test but
                ' matches neither message branch. Validation then goes on with flowValid False and
                ' ends with the missing-fields message.
                If dblUserGPM <= 0 OrElse dblUserGPM < Me.GPMmin OrElse dblUserGPM > Me.GPMmax Then
                    Me.lblFlowRate.ForeColor = Color.Red
                    flowValid = False
                    ' Outside a positive limit, the message is shown and the method returns at
                    ' once, before any box is shaded.
                    If dblUserGPM <= Me.GPMmin AndAlso Me.GPMmin > 0 Then
                        ' user GPM must be larger than minimum
                        DalvirixMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errInvalidDesignFlow", ""))
                        Return False
                    ElseIf dblUserGPM >= Me.GPMmax AndAlso Me.GPMmax > 0 Then
                        ' user GPM cannot be larger than maximum
                        DalvirixMessageBox.ShowMessage(DalvirixTextTranslations.GetText("errExcessiveFlowRate", ""))
                        Return False
                    End If
                End If
            End If

            ' Box 9 only counts toward the result for the CCV3WayReturn and CCV3WaySupply
            ' packages.
            Dim ValveIsCcv3 As Boolean = Me.SelectedPackageType = ValvePackages.CCV3WayReturn Or _
                                          Me.SelectedPackageType = ValvePackages.CCV3WaySupply

            ' Box 1 passes with a Hose of positive body size or with No_Hose. Any other state
            ' shades it.
            If (Me.Box1Hose.ComponentType = PipingComponentTypes.Hose AndAlso _
                Me.Box1Hose.BodyEndSize > 0) OrElse _
                Me.Box1Hose.ComponentType = PipingComponentTypes.No_Hose Then
                box1IsValid = True
            Else
                Me.Box1Hose.DisplayError()
            End If


            If Me.Box2Union.ComponentIsSelected AndAlso _
                  Me.Box2Union.BodyEndSize > 0 AndAlso _
                  Me.Box2Union.TailEndSize > 0 Then
                box2IsValid = True
            Else
                Me.Box2Union.DisplayError()
            End If

            If Me.Box4.ComponentIsSelected AndAlso _
                Me.Box4.BodyEndSize > 0 AndAlso _
                Me.Box4.TailEndSize > 0 Then
                box4IsValid = True
            Else
                Me.Box4.DisplayError()
            End If


            If Me.Box6.ComponentIsSelected AndAlso _
                Me.Box6.BodyEndSize > 0 AndAlso _
                Me.Box6.TailEndSize > 0 Then
                box6IsValid = True
            Else
                Me.Box6.DisplayError()
            End If

            If Me.Box9Bypass.ComponentIsSelected AndAlso _
                Me.Box9Bypass.BodyEndSize > 0 AndAlso _
                Me.Box9Bypass.TailEndSize > 0 Then
                box9IsValid = True
            Else
                ' Box 9 is shaded only when it counts toward the result.
                If ValveIsCcv3 Then
                    Me.Box9Bypass.DisplayError()
                End If
            End If

            ' validate the selection
            strError = DalvirixTextTranslations.GetText("errMissingComponentFields", "")

            If ValveIsCcv3 Then
                ' CCV3 valve
                If flowValid AndAlso box1IsValid AndAlso box2IsValid AndAlso _
                    box4IsValid AndAlso box6IsValid AndAlso box9IsValid Then
                    Return True
                Else
                    DalvirixMessageBox.ShowMessage(strError)
                    Return False
                End If
            Else
                ' not a CCV3 valve: disregard box 9
                If flowValid AndAlso box1IsValid AndAlso box2IsValid AndAlso _
                    box4IsValid AndAlso box6IsValid Then
                    Return True
                Else
                    DalvirixMessageBox.ShowMessage(strError)
                    Return False
                End If
            End If

        Else
            ' if valve body package selected
            Dim boolIsolationValveIsValid As Boolean = False
            Dim boolMbvIsValid As Boolean = False
            Dim boolStrainerIsValid As Boolean = False
            Dim boolUnionIsValid As Boolean = False
            Dim boolLastDropDownListHasSelection As Boolean = False

            ' Collects the name of each ticked component whose end lists, or whose GPM range for
            ' the MBV, lack a selection. Unticked components are not checked.
            Dim strList As New List(Of String)
            If Me.chkIsolationValve.Checked Then
                If Me.cbxBodyEndIsolationValve.SelectedIndex > -1 And Me.cbxTailEndIsolationValve.SelectedIndex > -1 Then
                    boolIsolationValveIsValid = True
                Else
                    strList.Add("Isolation Valve")
                End If
            End If

            If Me.chkMBV.Checked Then
                If Me.cbxBodyEndMbv.SelectedIndex > -1 And Me.cbxTailEndMbv.SelectedIndex > -1 AndAlso Me.cbxMbvGpmRange.SelectedIndex > -1 Then
                    boolMbvIsValid = True
                Else
                    strList.Add("MBV")
                End If
            End If

            If Me.chkStrainer.Checked Then
                If Me.cbxBodyEndStrainer.SelectedIndex > -1 And Me.cbxTailEndStrainer.SelectedIndex > -1 Then
                    boolStrainerIsValid = True
                Else
                    strList.Add("Strainer")
                End If
            End If

            If Me.chkUnion.Checked Then
                If Me.cbxBodyEndUnion.SelectedIndex > -1 And Me.cbxTailEndUnion.SelectedIndex > -1 Then
                    boolUnionIsValid = True
                Else
                    strList.Add("Union")
                End If
            End If

            If strList.Count > 0 Then
                Dim strMessage As String = DalvirixTextTranslations.GetText("errIncompleteComponents", "")
                Dim strComponents As String = String.Empty
                For Each strComponent As String In strList
                    ' Each name is followed by a newline, giving one name per line under the
                    ' translated header.
                    strComponents &= strComponent & vbNewLine
                Next

                DalvirixMessageBox.ShowMessage(strMessage & vbNewLine & strComponents)
                Return False
            Else
                Return True
            End If
        End If

    End Function


    ''' <summary>
    ''' Resets the flow label to black and clears each component box's error shading.
    ''' </summary>
    Public Sub ClearBoxErrors()
        ' Clear the shading of the Component selections
        Me.lblFlowRate.ForeColor = Color.Black

        For Each Box As PipingPackageComponent In PipingComponents
            Box.ClearError()
        Next
    End Sub
#End Region


#Region " Events "

    Private Sub txtUserGPM_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUserGPM.KeyUp

        ' Enter (key value 13) moves focus forward to the next tab stop, including nested controls
        ' and wrapping at the end.
        If e.KeyValue = 13 Then
            Dim boolNext As Boolean = Me.SelectNextControl(Me.txtUserGPM, True, True, True, True)

        End If
    End Sub

    Private Sub lnkStandartParts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkStandardParts.LinkClicked
        ' Opens the standard packages PDF from the Resources\Help folder under the application
        ' path.
        Aldenor.IO.SwFile.FileLaunch(DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Help\PP Standard Packages.pdf", "")
    End Sub

#End Region


End Class
