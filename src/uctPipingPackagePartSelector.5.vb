' Drives a piping-package part selector in which a cascade of combo boxes narrows valve type to
' part number, then valve size, run-out pipe size and coil size; each handler calls ClearBoxes
' with a lower level (4, 3, 2, 1) and refills only the next list down. Six PipingPackageComponent
' objects tie numbered boxes to their combo boxes, PT-port check boxes and panels, and the box
' handlers forward to UpdateComponentBox, UpdatePTPorts and BuildImage. A components-only mode
' instead uses one check box plus a body-end/tail-end combo pair per component type: toggling
' extensions or PT ports reloads the body-end list, and a body-end choice fills the tail-end list.
' Shared page state such as selected sizes, GPM range and valve type is cleared by
' ReinitializePage on every mode switch and schedule-row edit, and both schedule buttons validate
' before writing parts.
Imports Aldenor.Data
Imports Aldenor.IO

Partial Public Class uctPipingPackagePartSelector
    Inherits DalvirixPartSelector

#Region "Initialization and reinitialization of page"
    ''' <summary>
    ''' Binds each box number to its controls; box 1 gets no tail-end, PT-port or panel controls and
    ''' box 3 gets none at all. They are added to PipingComponents in the order 1, 2, 3, 4, 6, 9,
    ''' which is the order any loop over that list sees them.
    ''' </summary>
    Private Sub InitializeBoxes()
        Box1Hose = New PipingPackageComponent(1, cbxBox1Component, cbxBox1HoseSize, Nothing, Nothing, Nothing) ' No isolation valves on hoses
        Box2Union = New PipingPackageComponent(2, cbxBox2Component, cbxBox2BodyEnd, cbxBox2TailEnd, chkBox2PTPort, pnlBox2b)
        Box3 = New PipingPackageComponent(3, Nothing, Nothing, Nothing, Nothing, Nothing) ' Coil and it has no associated controls
        Box4 = New PipingPackageComponent(4, cbxBox4Component, cbxBox4BodyEnd, cbxBox4TailEnd, chkBox4PTPort, pnlBox4b)
        Box6 = New PipingPackageComponent(6, cbxBox6Component, cbxBox6BodyEnd, cbxBox6TailEnd, chkBox6PTPort, pnlBox6b)
        Box9Bypass = New PipingPackageComponent(9, cbxBox9Component, cbxBox9BodyEnd, cbxBox9TailEnd, chkBox9PTPort, pnlBox9b)

        ' A fresh list is created each call, so calling this again replaces both the list and
        ' every box object rather than adding duplicates.
        PipingComponents = New List(Of PipingPackageComponent)

        PipingComponents.Add(Box1Hose)
        PipingComponents.Add(Box2Union)
        PipingComponents.Add(Box3)
        PipingComponents.Add(Box4)
        PipingComponents.Add(Box6)
        PipingComponents.Add(Box9Bypass)

    End Sub

    ''' <summary>
    ''' Puts all shared selection state back to zero, empty or Unknown so a mode switch or a
    ''' schedule-row edit starts from nothing.
    ''' </summary>
    Private Sub ReinitializePage()
        ComboItemsCoilSize = New List(Of PipingComboItem)
        ComboItemsRunOutPipeSize = New List(Of PipingComboItem)
        ComboItemsValveSize = New List(Of PipingComboItem)
        GPMmax = CDbl(0)
        GPMmin = CDbl(0)
        HoseAdjustment = CInt(0)
        HRatio = CDbl(0)
        SelectedCoilCoupleSize = CInt(0)
        SelectedCoilSize = CInt(0)
        SelectedPackageType = ValvePackages.Unknown
        SelectedRunOutPipeCoupleSize = CInt(0)
        SelectedRunOutPipeSize = CInt(0) ' Box 1 size
        SelectedValveBodySize = CInt(0)
        SelectedValveBodyStyle = CInt(0)
        SelectedValveMfgPtNumber = String.Empty
        SelectedValvePattern = CInt(0)
        ValveLocation = String.Empty
        ValveType = String.Empty
        WithHoses = False
        WRatio = CDbl(0)
        pbxPiping.BackgroundImage = Nothing
        ' Unchecking a box that was checked raises its CheckedChanged handler, which clears and
        ' disables that component's combos and sub-check boxes and disables btnUpdateSchedule; a
        ' box already unchecked raises nothing.
        chkIsolationValve.Checked = False
        chkStrainer.Checked = False
        chkMBV.Checked = False
        chkUnion.Checked = False
        chkHoses.Checked = False


    End Sub

#End Region

#Region "Control logic"


    ''' <summary>
    ''' Top of the cascade: clears from level 4 down, resets the package controls and image, then
    ''' reloads the part-number list for the chosen valve type.
    ''' </summary>
    Private Sub cbxValveType_SelectionChanged(sender As Object, e As EventArgs) Handles cbxValveType.SelectedIndexChanged
        ClearBoxes(4)
        ResetPackageControls()
        ResetPackagePanels()
        pbxPiping.BackgroundImage = Nothing
        txtUserGPM.Text = String.Empty
        lblGPMRange.Text = ""


        ' Maps the list position to the valve type text, body style and pattern used in the query;
        ' any other index, such as -1, leaves the previous values, which after ReinitializePage
        ' are 0 for both style and pattern.
        Select Case cbxValveType.SelectedIndex
            Case 0 '  "CCV"
                ValveType = "CCV"
                SelectedValveBodyStyle = 2
                SelectedValvePattern = 1
            Case 1 '  "CCV3"
                ValveType = "CCV3"
                SelectedValveBodyStyle = 2
                SelectedValvePattern = 2
            Case 2 '  "PICCV"
                ValveType = "PICCV"
                SelectedValveBodyStyle = 1
                SelectedValvePattern = 1
            Case 3 '  "ZONE"
                ValveType = "ZONE"
                SelectedValveBodyStyle = 8
                SelectedValvePattern = 1
        End Select


        Dim mstrErrorMsg As String = String.Empty
        Dim strComp As String = "="
        ' Pattern 1 must match exactly, and any other pattern matches itself or higher; for CCV3
        ' the clause becomes "ValvePattern >= 2" with "ValveBodyStyle = 2", and with pattern 0
        ' after a reset it becomes "ValvePattern >= 0" with style 0.
        If SelectedValvePattern <> 1 Then
            strComp = ">="
        End If

        ' Restricts to body sizes of 6 or less and connection type 1, drops two named part
        ' numbers, and sorts by part number so the list shows alphabetically.
        Dim str As String = "SELECT MfgPartNumber, ValveBodySize, ValvePattern, ValveBodyStyle, ValveMaxGpm FROM ValveBodies" & _
            " WHERE (ValveBodySize <= 6) AND (ValvePattern " & strComp & SelectedValvePattern & ") AND (ValveBodyStyle = " & SelectedValveBodyStyle & ")" & _
            " AND (ValveConnection = 1) AND (MfgPartNumber <> 'P6250S-127' AND MfgPartNumber <> 'P6300S-180') ORDER BY MfgPartNumber"

        ' On failure the returned table is Nothing and the error text from the call is shown, but
        ' execution goes on and binds whatever was returned.
        Dim dtValves As System.Data.DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(str, "Valves", mstrErrorMsg)
        If dtValves Is Nothing Then
            DalvirixMessageBox.ShowError("Unable to load values: " & mstrErrorMsg)
        End If

        ' Display and value members are set before DataSource so the binding picks up the
        ' part-number column as soon as rows arrive.
        cbxValvePrdNumber.DisplayMember = "MfgPartNumber"
        cbxValvePrdNumber.ValueMember = "MfgPartNumber"
        cbxValvePrdNumber.DataSource = dtValves
        ' Binding usually selects the first row; forcing -1 leaves nothing chosen, and the
        ' resulting SelectedIndexChanged runs the part-number handler, which clears from level 3
        ' and exits early.
        cbxValvePrdNumber.SelectedIndex = -1
        cbxValvePrdNumber.Enabled = True

    End Sub

    ''' <summary>
    ''' Second level: clears from level 3 down, reads the chosen valve row and offers its body size
    ''' as the only valve-size choice.
    ''' </summary>
    Private Sub cbxValvePrdNumber_SelectionChanged(sender As Object, e As EventArgs) Handles cbxValvePrdNumber.SelectedIndexChanged
        ClearBoxes(3)
        ResetPackageControls()
        ResetPackagePanels()
        pbxPiping.BackgroundImage = Nothing
        txtUserGPM.Text = String.Empty
        lblGPMRange.Text = ""

        ' Reached with -1 whenever the list is rebound or reset, so downstream state is cleared
        ' but nothing new is loaded.
        If cbxValvePrdNumber.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim drv As DataRowView = CType(cbxValvePrdNumber.SelectedItem, DataRowView)
        Dim dr As DataRow = drv.Row

        SelectedValveMfgPtNumber = SwDataRow.GetStringValue(dr, "MfgPartNumber", "", "")
        SelectedValveBodySize = SwDataRow.GetIntegerValue(dr, "ValveBodySize", 0, 0)

        ' Range One fills the valve-size list from the body size alone, without a database query,
        ' so it holds a single size.
        FillSizeDataNoDB(cbxValveSize, PipingComponentTypes.Unknown, SelectedValveBodySize, ComponentEndSizeRanges.One, False)

        ' Pre-fill GPM amount if PICCV
        If ValveType = "PICCV" Then
            ' For pressure-independent valves the row's maximum flow is converted to display
            ' units, stored as the user flow and locked; if the row has no positive maximum, the
            ' text box's enabled state is left as it was.
            Dim dblGPM As Double = SwDataRow.GetDoubleValue(dr, "ValveMaxGpm", 0.0, 0.0)
            If dblGPM > 0 Then
                UserGPM = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(dblGPM, ValveApplicationMode.Water)
                txtUserGPM.Enabled = False
            End If
        Else
            txtUserGPM.Enabled = True
        End If

        cbxValveSize.Enabled = True
        ' Choosing a different part drops the link to the schedule row being edited and resets its
        ' table name to Unknown.
        ScheduleRowAssemblyId = Guid.Empty
        ScheduleRowTableName = ScheduleTableName.Unknown
    End Sub

    ''' <summary>
    ''' Third level: clears from level 2 down, empties the run-out and coil lists, then offers
    ''' run-out sizes in range Up2 from the chosen valve size.
    ''' </summary>
    Private Sub cbxValveSize_SelectionChanged(sender As Object, e As EventArgs) Handles cbxValveSize.SelectedIndexChanged
        ClearBoxes(2)
        cbxRunOutPipeSize.Items.Clear()
        cbxRunOutPipeSize.Text = String.Empty
        cbxCoilSize.Items.Clear()
        cbxCoilSize.Text = String.Empty

        If Me.cbxValveSize.SelectedIndex > -1 Then
            SelectedValveBodySize = CType(cbxValveSize.SelectedItem, PipingComboItem).SizeInt ' Set the valve component's box2 size reference
            FillSizeDataNoDB(cbxRunOutPipeSize, PipingComponentTypes.Unknown, SelectedValveBodySize, ComponentEndSizeRanges.Up2, False)
        End If
        ' The run-out list is enabled even when no valve size is selected, in which case it stays
        ' empty.
        cbxRunOutPipeSize.Enabled = True
    End Sub

    ''' <summary>
    ''' Fourth level: clears from level 1, stores the run-out size and refills the coil list.
    ''' </summary>
    Private Sub cbxRunOutPipeSize_SelectionChanged(sender As Object, e As EventArgs) Handles cbxRunOutPipeSize.SelectedIndexChanged
        ClearBoxes(1)
        ResetPackagePanels()
        lblGPMRange.Text = ""
        cbxCoilSize.Items.Clear()
        cbxCoilSize.Text = String.Empty

        If cbxRunOutPipeSize.SelectedIndex > -1 Then
            SelectedRunOutPipeSize = CType(cbxRunOutPipeSize.SelectedItem, PipingComboItem).SizeInt ' Set the valve component's box1 size reference
        End If

        Dim EndRange As ComponentEndSizeRanges
        ' The coil range follows the position of the run-out choice, not its size value: the first
        ' item gives One, the second Up1 and the third Up2; for -1 or any later index EndRange
        ' keeps the enum's zero value.
        Select Case cbxRunOutPipeSize.SelectedIndex
            Case -1

            Case 0
                EndRange = ComponentEndSizeRanges.One
            Case 1
                EndRange = ComponentEndSizeRanges.Up1
            Case 2
                EndRange = ComponentEndSizeRanges.Up2
        End Select

        ' Coil sizes are built from the valve body size with that range, so choosing the second
        ' run-out item (index 1) offers coil sizes from the valve size stepping up by range Up1.
        FillSizeDataNoDB(cbxCoilSize, PipingComponentTypes.Unknown, SelectedValveBodySize, EndRange, False)
        cbxCoilSize.Enabled = True
    End Sub

    ''' <summary>
    ''' Last level of the cascade; a real coil choice stores the size and lets CheckToLoadPackage
    ''' decide whether a package can be loaded, while a reset to -1 leaves SelectedCoilSize
    ''' unchanged.
    ''' </summary>
    Private Sub cbxCoilSize_SelectionChanged(sender As Object, e As EventArgs) Handles cbxCoilSize.SelectedIndexChanged
        lblGPMRange.Text = ""

        If cbxCoilSize.SelectedIndex > -1 Then
            SelectedCoilSize = CType(cbxCoilSize.SelectedItem, PipingComboItem).SizeInt
            CheckToLoadPackage()
        End If
    End Sub

    Private Sub chkExternalComponentsRequired_CheckChanged(sender As Object, e As EventArgs) Handles chkExternalComponentsRequired.CheckedChanged
        ' PT-port rules are re-applied first, and the picture is rebuilt only once a coil size
        ' exists, since the package is not complete before that.
        CheckMandatoryPTPorts()
        If cbxCoilSize.SelectedIndex > -1 Then BuildImage()
    End Sub

    ''' <summary>
    ''' Checked is not tested, so this runs on both checking and unchecking; the supply side shows
    ''' the non-standard disclaimer, while the return handler hides it.
    ''' </summary>
    Private Sub radSupply_Checked(sender As Object, e As EventArgs) Handles radSupply.CheckedChanged
        txtDisclaimerNonStandard.Visible = True
        CheckToLoadPackage()
    End Sub

    ''' <summary>
    ''' The first list item selects a hose: the hose size is cleared and the combo re-enabled so an
    ''' old size does not carry over, and WithHoses follows the choice; the picture is rebuilt
    ''' either way.
    ''' </summary>
    Private Sub cbxBox1Component_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBox1Component.SelectedIndexChanged
        ' When allowing a hose, also check method FillBodyEndSizeDataFromDb, case PipingComponentTypes.Hose
        If cbxBox1Component.SelectedIndex = 0 Then
            cbxBox1HoseSize.SelectedIndex = -1
            cbxBox1HoseSize.Enabled = False

            Box1Hose.ComponentIsSelected = True

            cbxBox1HoseSize.Enabled = True
            WithHoses = True
            ' Hose sizes are filled from the union's body-end size, so until box 2 has one the
            ' hose combo only shows a prompt.
            If Box2Union.BodyEndSize = 0 Then
                cbxBox1HoseSize.Text = "Pick union size"
            End If

        Else
            Box1Hose.ComponentIsSelected = False
            cbxBox1HoseSize.Enabled = False
            WithHoses = False
        End If
        BuildImage()
    End Sub

    ''' <summary>
    ''' The union body-end size doubles as the coil couple size and drives the hose-size list for
    ''' box 1; sizes of 0 or less leave the hose list untouched.
    ''' </summary>
    Private Sub cbxBox2BodyEnd_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBox2BodyEnd.SelectedIndexChanged
        If cbxBox2BodyEnd.SelectedIndex > -1 Then
            SelectedCoilCoupleSize = CType(cbxBox2BodyEnd.SelectedItem, PipingComboItem).SizeInt  ' Set to union size
            If SelectedCoilCoupleSize > 0 Then
                If SelectedCoilCoupleSize > 0 Then
                    FillHoseSizeDataFromDb(cbxBox1HoseSize, SelectedCoilCoupleSize)

                    If cbxBox1HoseSize.SelectedIndex < 0 Then cbxBox1HoseSize.Text = "Pick hose size"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Box 2 refreshes with the flag False; only box 6, which also covers box 5 and the return
    ''' valve, passes True.
    ''' </summary>
    Private Sub cbxBox2Component_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBox2Component.SelectedIndexChanged ' Box 2
        UpdateComponentBox(Box2Union, False)
    End Sub

    Private Sub cbxBox4BodyEnd_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBox4BodyEnd.SelectedIndexChanged
    End Sub

    Private Sub cbxBox4Component_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBox4Component.SelectedIndexChanged
        UpdateComponentBox(Box4, False)
    End Sub

    ''' <summary>
    ''' After refreshing box 6, isolation valves and strainers get their tail end selected
    ''' automatically: the first item whose size equals the coil size and whose fitting type is "M
    ''' NPT". If none matches, the tail-end selection is left as it was.
    ''' </summary>
    Private Sub cbxBox6BodyEnd_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBox6BodyEnd.SelectedIndexChanged
        UpdateComponentBox(Box6, False)
        'For isolation valves and strainers the body and tail end size must and should always be the same as the coil size
        If Box6.ComponentType = PipingComponentTypes.Iso_Valve OrElse Box6.ComponentType = PipingComponentTypes.Strainer Then

            For Each strTailEndItem As PipingComboItem In Box6.TailEndSizeComboBox.Items
                Dim strItem As String = strTailEndItem.ToString
                If strTailEndItem.SizeInt = SelectedCoilSize AndAlso strTailEndItem.FittingType = "M NPT" Then
                    Box6.TailEndSizeComboBox.SelectedItem = strTailEndItem
                    Exit For
                End If

            Next
        End If

    End Sub

    Private Sub cbxBox6Component_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBox6Component.SelectedIndexChanged ' Box 5 and Box 6 and return valve
        UpdateComponentBox(Box6, True)
    End Sub

    Private Sub cbxBox8Component_SelectionChanged(sender As Object, e As EventArgs)
        UpdateComponentBox(Box8, False)
    End Sub

    Private Sub cbxBox9Component_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBox9Component.SelectedIndexChanged  ' Box 9
        UpdateComponentBox(Box9Bypass, False)
    End Sub

    ''' <summary>
    ''' Each PT-port box calls UpdatePTPorts before UpdateComponentBox, so the box refresh sees
    ''' whatever UpdatePTPorts changed for that component.
    ''' </summary>
    Private Sub chkBox2PTPort_CheckChanged(sender As Object, e As EventArgs) Handles chkBox2PTPort.CheckedChanged
        UpdatePTPorts(Box2Union, chkBox2PTPort)
        UpdateComponentBox(Box2Union, False)
    End Sub

    Private Sub chkBox4PTPort_CheckChanged(sender As Object, e As EventArgs) Handles chkBox4PTPort.CheckedChanged
        UpdatePTPorts(Box4, chkBox4PTPort)
        UpdateComponentBox(Box4, False)
    End Sub

    Private Sub chkBox6PTPort_CheckChanged(sender As Object, e As EventArgs) Handles chkBox6PTPort.CheckedChanged
        UpdatePTPorts(Box6, chkBox6PTPort)
        UpdateComponentBox(Box6, True)
    End Sub

    Private Sub chkBox9PTPort_CheckChanged(sender As Object, e As EventArgs) Handles chkBox9PTPort.CheckedChanged
        UpdatePTPorts(Box9Bypass, chkBox9PTPort)
        UpdateComponentBox(Box9Bypass, False)
    End Sub


    ''' <summary>
    ''' Components-only mode: a new body-end size clears and refills the tail-end list for that
    ''' component type.
    ''' </summary>
    Private Sub cbxBodyEndIsolationValve_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBodyEndIsolationValve.SelectedIndexChanged
        ComponentOnlyBodyEndChanged(PipingComponentTypes.Iso_Valve, cbxBodyEndIsolationValve, cbxTailEndIsolationValve, chkIsolationValveExtensions, chkIsolationValvePtPort)

    End Sub

    ''' <summary>
    ''' The manual balance valve also needs a flow range, filled from the chosen body-end size and
    ''' enabled only after a real selection.
    ''' </summary>
    Private Sub cbxBodyEndMbv_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBodyEndMbv.SelectedIndexChanged
        ComponentOnlyBodyEndChanged(PipingComponentTypes.MBV, cbxBodyEndMbv, cbxTailEndMbv, chkMbvExtensions, chkMbvPtPort)
        If cbxBodyEndMbv.SelectedIndex > -1 Then
            FillRangeGPM(CType(cbxBodyEndMbv.SelectedItem, PipingComboItem).SizeInt)
            cbxMbvGpmRange.Enabled = True
        End If

    End Sub

    Private Sub cbxBodyEndStrainer_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBodyEndStrainer.SelectedIndexChanged
        ComponentOnlyBodyEndChanged(PipingComponentTypes.Strainer, cbxBodyEndStrainer, cbxTailEndStrainer, chkStrainerExtensions, chkStrainerPtPort)
    End Sub

    Private Sub cbxBodyEndUnion_SelectionChanged(sender As Object, e As EventArgs) Handles cbxBodyEndUnion.SelectedIndexChanged
        ComponentOnlyBodyEndChanged(PipingComponentTypes.Union, cbxBodyEndUnion, cbxTailEndUnion, chkUnionExtensions, chkUnionPtPort)
    End Sub
    ''' <summary>
    ''' blnEnabled simply mirrors Checked. The hose list is refilled with size -1 whether the box is
    ''' checked or not, whereas the package path passes the union size.
    ''' </summary>
    Private Sub chkHoses_CheckChanged(sender As Object, e As EventArgs) Handles chkHoses.CheckedChanged
        Dim blnEnabled As Boolean = False

        If chkHoses.Checked Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If

        FillHoseSizeDataFromDb(cbxSizeHoses, -1)
        cbxSizeHoses.Enabled = blnEnabled
        cbxSizeHoses.Text = ""
        ' Every component change in this mode disables Update; EditScheduleRow re-enables it after
        ' loading a row.
        btnUpdateSchedule.Enabled = False
    End Sub

    ''' <summary>
    ''' The same pattern repeats for each component check box: clear both combos, and when checked
    ''' load body-end sizes from 1 over range All using the current extension and PT-port states.
    ''' When unchecked, clear the sub-check boxes and set every control's Enabled to match.
    ''' </summary>
    Private Sub chkIsolationValve_Checked(sender As Object, e As EventArgs) Handles chkIsolationValve.CheckedChanged
        cbxBodyEndIsolationValve.Items.Clear()
        cbxBodyEndIsolationValve.Text = ""
        cbxTailEndIsolationValve.Items.Clear()
        cbxTailEndIsolationValve.Text = ""

        Dim blnEnabled As Boolean = False

        If chkIsolationValve.Checked Then
            blnEnabled = True
            FillBodyEndSizeDataFromDb(cbxBodyEndIsolationValve, 1, ComponentEndSizeRanges.All, PipingComponentTypes.Iso_Valve, chkIsolationValveExtensions.Checked, chkIsolationValvePtPort.Checked, 0)
        Else
            blnEnabled = False
            ' Clearing these fires their own handlers, which refill the body-end list; that list
            ' is then disabled below.
            chkIsolationValveExtensions.Checked = False
            chkIsolationValvePtPort.Checked = False
        End If

        cbxBodyEndIsolationValve.Enabled = blnEnabled
        cbxTailEndIsolationValve.Enabled = blnEnabled
        chkIsolationValveExtensions.Enabled = blnEnabled
        chkIsolationValvePtPort.Enabled = blnEnabled
        btnUpdateSchedule.Enabled = False
    End Sub

    Private Sub chkIsolationValveExtensions_Checked(sender As Object, e As EventArgs) Handles chkIsolationValveExtensions.CheckedChanged
        ExtensionsCheckChanged(cbxBodyEndIsolationValve, cbxTailEndIsolationValve, chkIsolationValveExtensions, chkIsolationValvePtPort, PipingComponentTypes.Iso_Valve)
    End Sub

    Private Sub chkIsolationValvePTPort_Checked(sender As Object, e As EventArgs) Handles chkIsolationValvePtPort.CheckedChanged
        cbxTailEndIsolationValve.Items.Clear()
        cbxTailEndIsolationValve.Text = ""

        FillBodyEndSizeDataFromDb(cbxBodyEndIsolationValve, 1, ComponentEndSizeRanges.All, PipingComponentTypes.Iso_Valve, chkIsolationValveExtensions.Checked, chkIsolationValvePtPort.Checked, 0)
    End Sub

    ''' <summary>
    ''' Unlike the other components, the MBV PT-port box is always disabled and is not cleared on
    ''' uncheck, and the flow-range combo is disabled with it.
    ''' </summary>
    Private Sub chkMbv_Checked(sender As Object, e As EventArgs) Handles chkMBV.CheckedChanged
        cbxBodyEndMbv.Items.Clear()
        cbxBodyEndMbv.Text = ""
        cbxTailEndMbv.Items.Clear()
        cbxTailEndMbv.Text = ""

        Dim blnEnabled As Boolean = False

        If chkMBV.Checked Then
            blnEnabled = True
            FillBodyEndSizeDataFromDb(cbxBodyEndMbv, 1, ComponentEndSizeRanges.All, PipingComponentTypes.MBV, chkMbvExtensions.Checked, chkMbvPtPort.Checked, 0)
        Else
            blnEnabled = False
            chkMbvExtensions.Checked = False
            cbxMbvGpmRange.Enabled = False
        End If

        cbxBodyEndMbv.Enabled = blnEnabled
        cbxTailEndMbv.Enabled = blnEnabled
        chkMbvExtensions.Enabled = blnEnabled
        chkMbvPtPort.Enabled = False
        btnUpdateSchedule.Enabled = False
    End Sub

    Private Sub chkMbvExtensions_Checked(sender As Object, e As EventArgs) Handles chkMbvExtensions.CheckedChanged
        ExtensionsCheckChanged(cbxBodyEndMbv, cbxTailEndMbv, chkMbvExtensions, chkMbvPtPort, PipingComponentTypes.MBV)
    End Sub

    ''' <summary>
    ''' Refills only while MBV is checked, because extensions can force this box on even after MBV
    ''' has been cleared.
    ''' </summary>
    Private Sub chkMbvPTPort_Checked(sender As Object, e As EventArgs) Handles chkMbvPtPort.CheckedChanged
        cbxTailEndMbv.Items.Clear()
        cbxTailEndMbv.Text = ""
        If chkMBV.Checked Then
            FillBodyEndSizeDataFromDb(cbxBodyEndMbv, 1, ComponentEndSizeRanges.All, PipingComponentTypes.MBV, chkMbvExtensions.Checked, chkMbvPtPort.Checked, 0)
        End If

    End Sub

    Private Sub chkStrainer_Checked(sender As Object, e As EventArgs) Handles chkStrainer.CheckedChanged
        cbxBodyEndStrainer.Items.Clear()
        cbxBodyEndStrainer.Text = ""
        cbxTailEndStrainer.Items.Clear()
        cbxTailEndStrainer.Text = ""

        Dim blnEnabled As Boolean = False

        If chkStrainer.Checked Then
            blnEnabled = True
            FillBodyEndSizeDataFromDb(cbxBodyEndStrainer, 1, ComponentEndSizeRanges.All, PipingComponentTypes.Strainer, chkStrainerExtensions.Checked, chkStrainerPtPort.Checked, 0)
        Else
            blnEnabled = False
            chkStrainerExtensions.Checked = False
            chkStrainerPtPort.Checked = False
        End If

        cbxBodyEndStrainer.Enabled = blnEnabled
        cbxTailEndStrainer.Enabled = blnEnabled
        chkStrainerExtensions.Enabled = blnEnabled
        chkStrainerPtPort.Enabled = blnEnabled
        btnUpdateSchedule.Enabled = False
    End Sub

    Private Sub chkStrainerExtensions_Checked(sender As Object, e As EventArgs) Handles chkStrainerExtensions.CheckedChanged
        ExtensionsCheckChanged(cbxBodyEndStrainer, cbxTailEndStrainer, chkStrainerExtensions, chkStrainerPtPort, PipingComponentTypes.Strainer)
    End Sub

    Private Sub chkStrainerPTPort_Checked(sender As Object, e As EventArgs) Handles chkStrainerPtPort.CheckedChanged
        cbxTailEndStrainer.Items.Clear()
        cbxTailEndStrainer.Text = ""

        FillBodyEndSizeDataFromDb(cbxBodyEndStrainer, 1, ComponentEndSizeRanges.All, PipingComponentTypes.Strainer, chkStrainerExtensions.Checked, chkStrainerPtPort.Checked, 0)
    End Sub

    Private Sub chkUnion_Checked(sender As Object, e As EventArgs) Handles chkUnion.CheckedChanged
        cbxBodyEndUnion.Items.Clear()
        cbxBodyEndUnion.Text = ""
        cbxTailEndUnion.Items.Clear()
        cbxTailEndUnion.Text = ""

        Dim blnEnabled As Boolean = False

        If chkUnion.Checked Then
            blnEnabled = True
            FillBodyEndSizeDataFromDb(cbxBodyEndUnion, 1, ComponentEndSizeRanges.All, PipingComponentTypes.Union, chkUnionExtensions.Checked, chkUnionPtPort.Checked, 0)
        Else
            blnEnabled = False
            chkUnionExtensions.Checked = False
            chkUnionPtPort.Checked = False
        End If

        cbxBodyEndUnion.Enabled = blnEnabled
        cbxTailEndUnion.Enabled = blnEnabled
        chkUnionExtensions.Enabled = blnEnabled
        chkUnionPtPort.Enabled = blnEnabled
        btnUpdateSchedule.Enabled = False
    End Sub

    Private Sub chkUnionExtensions_Checked(sender As Object, e As EventArgs) Handles chkUnionExtensions.CheckedChanged
        ExtensionsCheckChanged(cbxBodyEndUnion, cbxTailEndUnion, chkUnionExtensions, chkUnionPtPort, PipingComponentTypes.Union)
    End Sub


    ''' <summary>
    ''' Extensions force the PT port on and lock it. Setting Checked raises the PT-port handler,
    ''' which already refills the body-end list, and the fill at the end reloads it again with both
    ''' flags current. Unchecking extensions only unlocks the port and leaves it checked.
    ''' </summary>
    Private Sub ExtensionsCheckChanged(ByVal cbxBodyEnd As ComboBox, ByVal cbxTailEnd As ComboBox, ByVal chkExtensions As CheckBox, ByVal chkPtPort As CheckBox, ByVal intComponentType As PipingComponentTypes)
        cbxTailEnd.Items.Clear()
        cbxTailEnd.Text = ""

        If chkExtensions.Checked Then
            chkPtPort.Checked = True
            chkPtPort.Enabled = False
        Else

            chkPtPort.Enabled = True
        End If


        FillBodyEndSizeDataFromDb(cbxBodyEnd, 1, ComponentEndSizeRanges.All, intComponentType, chkExtensions.Checked, chkPtPort.Checked, 0)

    End Sub

    ''' <summary>
    ''' The tail end always depends on the body end, so it is emptied first; with a body end of,
    ''' say, size 4 it is filled with range Down2 from 4, passing the body size again as the last
    ''' argument.
    ''' </summary>
    Private Sub ComponentOnlyBodyEndChanged(ByVal intComponentType As PipingComponentTypes, ByVal cbxBodyEnd As ComboBox, ByVal cbxTailEnd As ComboBox, ByVal chkExtensions As CheckBox, ByVal chkPtPort As CheckBox)
        cbxTailEnd.Items.Clear()
        cbxTailEnd.Text = ""
        If cbxBodyEnd.SelectedIndex < 0 Then
            Exit Sub
        End If
        Dim intSelectedBodyEndSize As Integer = CType(cbxBodyEnd.SelectedItem, PipingComboItem).SizeInt

        FillTailEndSizeDataFromDb(cbxTailEnd, intSelectedBodyEndSize, ComponentEndSizeRanges.Down2, intComponentType, chkExtensions.Checked, chkPtPort.Checked, intSelectedBodyEndSize)

    End Sub

    Private Sub chkUnionPTPort_Checked(sender As Object, e As EventArgs) Handles chkUnionPtPort.CheckedChanged
        cbxTailEndUnion.Items.Clear()
        cbxTailEndUnion.Text = ""

        FillBodyEndSizeDataFromDb(cbxBodyEndUnion, 1, ComponentEndSizeRanges.All, PipingComponentTypes.Union, chkUnionExtensions.Checked, chkUnionPtPort.Checked, 0)
    End Sub
#End Region

#Region "Button processing"
    ''' <summary>
    ''' Add and Update share one path and differ only in the flag passed to AddPartsToSchedule, True
    ''' for a new entry and False for replacing the edited one.
    ''' </summary>
    Private Sub btnAddToSchedule_Click(sender As Object, e As EventArgs) Handles btnAddToSchedule.Click
        If ValidateSelections() Then AddPartsToSchedule(True)
    End Sub

    Private Sub btnUpdateSchedule_Click(sender As Object, e As EventArgs) Handles btnUpdateSchedule.Click
        If ValidateSelections() Then AddPartsToSchedule(False)
    End Sub
#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Raised by box 4 or box 6 when a manual balance valve of size mvbSize is picked; looks up the
    ''' venturi rows for the current valve and shows the flow range they span.
    ''' </summary>
    Private Sub mvarBox4_MbvSelected(mvbSize As Integer) Handles mvarBox4.MbvSelected, mvarBox6.MbvSelected

        Dim strValveMfgPtNumber As String = SelectedValveMfgPtNumber

        ' The MbvVenturiDataTable needs a table without the final "B" of the part number in order to make 
        ' it possible to find valves that changed from the old portion of 15 mm to 1/2" and field swapped valves
        If InStrRev(strValveMfgPtNumber, "B") = strValveMfgPtNumber.Length Then
            strValveMfgPtNumber = Strings.Left(strValveMfgPtNumber, strValveMfgPtNumber.Length - 1)
        End If

        ' Rows with no positive minimum flow are excluded, and sorting by GpmMin then GpmMax puts
        ' the lowest minimum first.
        Dim strFilter = "(ValveMfgPartNumber = '" & strValveMfgPtNumber & "' OR ValveMfgPartNumber = '" & strValveMfgPtNumber & "B') AND MbvSize = " & mvbSize & " AND GpmMin > 0"
        Dim strSort = "GpmMin, GpmMax"
        ' Filter and sort are set on the table's DefaultView, so they stay on that shared view
        ' after this handler returns.
        Dim dv As DataView = MbvVenturiDataTable.DefaultView
        dv.RowFilter = strFilter
        dv.Sort = strSort
        Dim intRowCount As Integer = dv.Count


        ' No rows means no venturi fits this valve and size: the label is cleared, manual flow
        ' entry is allowed, a translated error is shown, and GPMmin and GPMmax keep their old
        ' values. One or more rows fall through.
        Select Case intRowCount
            Case 0 ' Error
                lblGPMRange.Text = ""
                txtUserGPM.Enabled = True
                Dim strMessage As String = DalvirixTextTranslations.GetText("errNoAvailableVenturies", "")
                DalvirixMessageBox.ShowError(strMessage)
                Exit Sub
            Case 1 ' One that defines min and max
            Case Else ' All others
        End Select

        ' The minimum comes from the first row and the maximum from the GpmMax of the last row in
        ' the sort, which is the row with the largest GpmMin.
        GPMmin = CDbl(dv(0).Item("GpmMin"))
        GPMmax = CDbl(dv(dv.Count - 1).Item("GpmMax"))

        ' GPMmin and GPMmax stay in stored units; only the label converts them for display, with
        ' two decimals followed by the flow unit text.
        lblGPMRange.Text = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(GPMmin, ValveApplicationMode.Water).ToString("F2") & " to " & DalvirixGlobals.Current.Units.ConvertFlowForDisplay(GPMmax, ValveApplicationMode.Water).ToString("F2") & " " & (DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water))
        txtUserGPM.Enabled = True

    End Sub

    Private Sub pbxHose_Click(sender As Object, e As EventArgs) Handles pbxHose.Click
        ' Each picture box opens a PDF found by appending a fixed file name to BasePathPDF.
        SwFile.FileLaunch(BasePathPDF & "Hose.pdf", "")
    End Sub

    Private Sub pbxIsoValve_Click(sender As Object, e As EventArgs) Handles pbxIsoValve.Click
        SwFile.FileLaunch(BasePathPDF & "Isolation.pdf", "")
    End Sub

    Private Sub pbxMBV_Click(sender As Object, e As EventArgs) Handles pbxMBV.Click
        SwFile.FileLaunch(BasePathPDF & "ManualBalanceValve.pdf", "")
    End Sub

    Private Sub pbxStrainer_Click(sender As Object, e As EventArgs) Handles pbxStrainer.Click
        SwFile.FileLaunch(BasePathPDF & "Strainer.pdf", "")
    End Sub

    Private Sub pbxUnion_Click(sender As Object, e As EventArgs) Handles pbxUnion.Click
        SwFile.FileLaunch(BasePathPDF & "Union.pdf", "")
    End Sub

    ''' <summary>
    ''' Switching to components-only clears all package and page state, disables the application
    ''' group and puts the component group where the package group sat, so both modes occupy the
    ''' same screen area.
    ''' </summary>
    Private Sub radComponentsOnly_Checked(sender As Object, e As EventArgs) Handles radComponentsOnly.CheckedChanged
        If radComponentsOnly.Checked Then
            ResetApplicationControls()
            ResetPackageControls()
            ResetPackagePanels()
            ReinitializePage()

            txtDisclaimerNonStandard.Visible = True '  This is on for component selection because the part selection is always for the return pipe.

            grpPipingApplication.Enabled = False
            grpPackageSelection.Hide()

            ' Add the components-only group to the controls
            grpComponentSelection.Location = grpPackageSelection.Location
            grpComponentSelection.Show()
        End If
    End Sub

    Private Sub radReturn_Checked(sender As Object, e As EventArgs) Handles radReturn.CheckedChanged
        txtDisclaimerNonStandard.Visible = False
        CheckToLoadPackage()
    End Sub

    ''' <summary>
    ''' Switching back clears the same state, shows the package group, and sets the valve type to
    ''' -1; if that changes the index, the valve-type handler runs and queries with the zeroed style
    ''' and pattern.
    ''' </summary>
    Private Sub radValvePipingPackage_Checked(sender As Object, e As EventArgs) Handles radValvePipingPackage.CheckedChanged
        If radValvePipingPackage.Checked Then
            ResetApplicationControls()
            ResetPackageControls()
            ResetPackagePanels()
            ReinitializePage()

            txtDisclaimerNonStandard.Visible = False

            grpPipingApplication.Enabled = True

            grpComponentSelection.Hide()

            ' Add the package controls
            grpPackageSelection.Show()

            cbxValveType.SelectedIndex = -1
        End If
    End Sub

#End Region

#Region " UserControl overrides "

    Private Sub uctDamperActuatorPartSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Initialization is skipped in the designer so it only runs in a live control.
        If Not MyBase.DesignMode Then
            InitializeOnLoad()
        End If
    End Sub

    ''' <summary>
    ''' The size column name follows the unit system: ValveBodySize for imperial,
    ''' ValveBodySizeMetric otherwise. It is written to the class-level
    ''' PipingPackageComponent.SizePropertyName so every component box uses the same column.
    ''' </summary>
    Public Overrides Sub UnitsChanged()

        ' Set the new size property name
        ClearFormFilters()

        If DalvirixGlobals.Current.AmUnitType = DalvirixAmUnitType.Imperial Then
            SizePropertyName = "ValveBodySize"
        Else
            SizePropertyName = "ValveBodySizeMetric"
        End If

        lblMbvRange.Text = "Range " & DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)
        PipingPackageComponent.SizePropertyName = SizePropertyName
    End Sub

    ''' <summary>
    ''' Loads a schedule row back into the page: base handling first, then a full reset, then the
    ''' row's PipingPackageType picks the component or package editor.
    ''' </summary>
    Public Overrides Sub EditScheduleRow(sRow As ScheduleRow)
        MyBase.EditScheduleRow(sRow)

        Dim dt As DataTable = sRow.Row.Table
        ResetApplicationControls()
        ResetPackageControls()
        ResetPackagePanels()
        ReinitializePage()

        Dim dtValve As DataTable = sRow.Row.Table
        If CType(sRow.Row("PipingPackageType"), String) = "Components" Then
            EditComponentRow(sRow)
        Else
            EditValvePackageRow(sRow)
        End If
        ' Enabled last because the resets and the check-box handlers they trigger all disable
        ' Update.
        btnUpdateSchedule.Enabled = True

    End Sub
    ''' <summary>
    ''' Maps the stored component type text to that component's check box, sub-check boxes and
    ''' combos, and lets LoadComponentForEditing restore them; a type that matches no case loads
    ''' nothing.
    ''' </summary>
    Private Sub EditComponentRow(ByVal sRow As ScheduleRow)
        Dim chkExtension As CheckBox = Nothing
        Dim chkPtPort As CheckBox = Nothing
        Dim chkComponent As CheckBox = Nothing

        Select Case CType(sRow.Row("PipingComponentType"), String)
            ' Pipingcomponents
            Case "Isolation Valve"
                chkComponent = chkIsolationValve
                chkExtension = chkIsolationValveExtensions
                chkPtPort = chkIsolationValvePtPort
                Dim cbxBodyEnd As ComboBox = cbxBodyEndIsolationValve
                Dim cbxTailEnd As ComboBox = cbxTailEndIsolationValve
                LoadComponentForEditing(sRow, chkComponent, chkExtension, chkPtPort, cbxBodyEnd, cbxTailEnd)
                Exit Sub
            Case "Strainer"
                chkComponent = chkStrainer
                chkExtension = chkStrainerExtensions
                chkPtPort = chkStrainerPtPort
                Dim cbxBodyEnd As ComboBox = cbxBodyEndStrainer
                Dim cbxTailEnd As ComboBox = cbxTailEndStrainer
                LoadComponentForEditing(sRow, chkComponent, chkExtension, chkPtPort, cbxBodyEnd, cbxTailEnd)
                Exit Sub
            Case "Manual Balance Valve"
                chkComponent = chkMBV
                chkExtension = chkMbvExtensions
                chkPtPort = chkMbvPtPort
                Dim cbxBodyEnd As ComboBox = cbxBodyEndMbv
                Dim cbxTailEnd As ComboBox = cbxTailEndMbv
                LoadComponentForEditing(sRow, chkComponent, chkExtension, chkPtPort, cbxBodyEnd, cbxTailEnd)

                ' Set the GPM range
                Dim dblVenturiNumber As Double = SwDataRow.GetDoubleValue(sRow.Row, "PipingComponentVenturiNumber", 0, 0)
                Dim objComboItem As PipingComboItem
                ' Runs after LoadComponentForEditing, since the range list must already hold
                ' items; the item with the same venturi number is selected, and if none matches,
                ' no range is selected.
                For Each objComboItem In cbxMbvGpmRange.Items
                    If objComboItem.VenturiNumber = dblVenturiNumber Then  ' True if selected venturi exists in dblVenturiNumbers
                        cbxMbvGpmRange.SelectedItem = objComboItem
                        Exit For
                    End If

                Next objComboItem
                Exit Sub
            Case "Union"
                chkComponent = chkUnion
                chkExtension = chkUnionExtensions
                chkPtPort = chkUnionPtPort
                Dim cbxBodyEnd As ComboBox = cbxBodyEndUnion
                Dim cbxTailEnd As ComboBox = cbxTailEndUnion
                LoadComponentForEditing(sRow, chkComponent, chkExtension, chkPtPort, cbxBodyEnd, cbxTailEnd)
                Exit Sub

                ' Hose
            Case "Hose"
                Dim objComboItem As PipingComboItem
                ' ReinitializePage left this box unchecked, so checking it raises
                ' chkHoses_CheckChanged, which fills cbxSizeHoses; the loop below depends on that
                ' list being filled.
                chkHoses.Checked = True
                Dim intBodyEndSize As Integer = SwDataRow.GetIntegerValue(sRow.Row, "PipingComponentBodyEndSize", 0, 0)
                ' The stored hose size is a code, converted to a length so that it can be compared
                ' with each item's LengthInt alongside the body-end size.
                Dim intLength As Integer = PipingPackageComponent.ConvertSizeCodeToValue(SwDataRow.GetStringValue(sRow.Row, "PipingComponentHoseSize", "", ""))

                For Each objComboItem In cbxSizeHoses.Items
                    If objComboItem.SizeInt = intBodyEndSize AndAlso objComboItem.LengthInt = intLength Then
                        cbxSizeHoses.SelectedItem = objComboItem
                        Exit For
                    End If
                Next

        End Select
    End Sub


#End Region


End Class
