''' <summary>
''' Lets the user choose, order and rename the custom schedule columns for several schedule types,
''' with one tab per type holding a checked list box, up and down buttons, a custom-name text box
''' and a check box. Initialize has to run first: it stores the ScheduleDataManager, fills each
''' tab's list from the matching column-header list and wires the shared handlers. One set of
''' handlers serves every tab by finding the current tab's controls through the GetXFromTabPage
''' helpers, by control type or by a substring of the name. Name edits are written to the selected
''' list item as they happen; OK copies each list's order and check state back into the schedule's
''' lists and calls SaveCustomColumns, while Cancel sets the Cancel result and closes.
''' </summary>
Public Class frmCustomScheduleAttributes

    Private mvarSchedule As ScheduleDataManager
    ''' <summary>
    ''' Index of the item selected at the last mouse click in the current tab's list, or -1 when
    ''' nothing is selected; it is reset whenever a tab is selected.
    ''' </summary>
    Dim mvarPreviousSelectedIndex As Integer = -1
    ''' <summary>
    ''' True when the latest mouse click moved the selection to a different item, which is what lets
    ''' a single click on a check box both select and toggle the item.
    ''' </summary>
    Dim mvarSelectedIndexChanged As Boolean = False

    Public Property Schedule() As ScheduleDataManager
        Get
            Return mvarSchedule
        End Get
        Set(ByVal value As ScheduleDataManager)
            mvarSchedule = value
        End Set
    End Property

    ''' <summary>
    ''' strSelectedTab is a tab page's control name, used as the key into TabPages; an unknown name
    ''' leaves the default tab selected.
    ''' </summary>
    Public Overloads Sub Initialize(ByVal schedule As ScheduleDataManager, ByVal strSelectedTab As String)

        Me.Schedule = schedule
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        ' note: control name can't begin with number. After a tabpage is selected, 
        ' the selected indexchanged event of the listboxes are not executed
        If tcCustomAttributes.TabPages.ContainsKey(strSelectedTab) Then
            tcCustomAttributes.SelectedTab = tcCustomAttributes.TabPages(strSelectedTab)
        End If

        ' Both buttons share one handler, which tells them apart by the name of the sender.
        AddHandler btnSelectAll.Click, AddressOf btnSelectDeselect_Click
        AddHandler btnDeselectAll.Click, AddressOf btnSelectDeselect_Click

        ' Each call fills one tab's list in the order of the schedule's list and wires that tab's
        ' up, down and list box events.
        InitializeTabPage(tpWater, Me.Schedule.CustomWaterColumns)
        InitializeTabPage(tpSteam, Me.Schedule.CustomSteamColumns)
        InitializeTabPage(tpPressureIndependent, Me.Schedule.CustomPressureIndependentColumns)
        InitializeTabPage(tpSensors, Me.Schedule.CustomSensorColumns)
        InitializeTabPage(tpRetrofit, Me.Schedule.CustomRetrofitColumns)

        ' These two tabs are removed before the dialog is shown, so their lists are neither filled
        ' here nor saved by OK.
        If DalvirixGlobals.Current.ValvesOnly OrElse
           DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
            tcCustomAttributes.TabPages.Remove(tpDamperActuator)
            tcCustomAttributes.TabPages.Remove(tpPiping)
        End If

        ' Need to set them here, bc translation functionality doesn't currently look for check boxes
        chkUseCustomNameSteam.Text = DalvirixTextTranslations.GetText("chkUseCustomName", "")
        chkUseCustomNamePressureIndependent.Text = DalvirixTextTranslations.GetText("chkUseCustomName", "")
        chkUseCustomNameSensors.Text = DalvirixTextTranslations.GetText("chkUseCustomName", "")

        ' label names
        lblCustomAttributeNameSteam.Text = DalvirixTextTranslations.GetText("lblCustomAttributeName", "")
        lblCustomAttributeNamePressureIndependent.Text = DalvirixTextTranslations.GetText("lblCustomAttributeName", "")
        lblCustomAttributeNameSensors.Text = DalvirixTextTranslations.GetText("lblCustomAttributeName", "")

        ' Sets the up and down buttons for the first tab page, whichever tab was selected above.
        EnableButtons(Me.tcCustomAttributes.TabPages(0))
    End Sub

    ''' <summary>
    ''' Expects the tab to contain a CheckedListBox; the up and down buttons are optional and are
    ''' skipped when no button name contains "Up" or "Down".
    ''' </summary>
    Private Sub InitializeTabPage(ByVal tp As TabPage, ByVal listCustomHeaders As ScheduleColumnHeaderList)
        Dim chkList As CheckedListBox = GetListBoxFromTabPage(tp)
        Dim btnUp As Button = GetUpButtonFromTabPage(tp)
        If btnUp IsNot Nothing Then
            AddHandler btnUp.Click, AddressOf btnUp_Click
            ' The arrow image is loaded from the Resources folder under the application path and
            ' replaces the button text.
            Dim imgUp As Image = Image.FromFile((DalvirixGlobals.Current.ApplicationPath(True) & "Resources\UpArrow.gif").Replace("\", "/"))
            btnUp.Text = String.Empty
            btnUp.Image = imgUp
        End If

        Dim btnDown As Button = GetDownButtonFromTabPage(tp)
        If btnDown IsNot Nothing Then
            AddHandler btnDown.Click, AddressOf btnDown_Click

            Dim imgDown As Image = Image.FromFile((DalvirixGlobals.Current.ApplicationPath(True) & "Resources\DownArrow.gif").Replace("\", "/"))
            btnDown.Text = String.Empty
            btnDown.Image = imgDown
        End If

        AddHandler chkList.MouseClick, AddressOf lbx_MouseClick
        AddHandler chkList.SelectedIndexChanged, AddressOf lbx_SelectedIndexChanged
        ' Checking is driven by lbx_MouseClick instead of the built-in click-to-check behaviour.
        chkList.CheckOnClick = False

        For Each sch As ScheduleColumnHeader In listCustomHeaders
            ' Each header's Checked flag sets the item's initial check state.
            chkList.Items.Add(sch, sch.Checked)
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the schedule list from scratch, so the order the user arranged in the list box
    ''' becomes the column order, and each header's Checked flag takes the item's current check
    ''' state.
    ''' </summary>
    Private Sub SaveCustomColumnList(ByVal chkList As CheckedListBox, ByVal listCustomHeaders As ScheduleColumnHeaderList)
        listCustomHeaders.Clear()
        For Each sch As ScheduleColumnHeader In chkList.Items
            listCustomHeaders.Add(sch)
            sch.Checked = (chkList.CheckedItems.Contains(sch))
        Next
    End Sub

    ''' <summary>
    ''' Merges three lists into one, taking the water list first and then adding only the steam and
    ''' pressure-independent headers that are not already present, so a header shared by several
    ''' lists appears once.
    ''' </summary>
    Private Sub SaveCustomCombinedColumnList(ByVal chkListWater As CheckedListBox, ByVal chkListSteam As CheckedListBox, ByVal chkListPressureIndependent As CheckedListBox, ByVal listCustomHeaders As ScheduleColumnHeaderList)
        listCustomHeaders.Clear()
        For Each sch As ScheduleColumnHeader In chkListWater.Items
            listCustomHeaders.Add(sch)
            sch.Checked = (chkListWater.CheckedItems.Contains(sch))
        Next
        For Each sch As ScheduleColumnHeader In chkListSteam.Items
            If listCustomHeaders.Contains(sch) Then
                ' do nothing
            Else
                listCustomHeaders.Add(sch)
                sch.Checked = (chkListWater.CheckedItems.Contains(sch))
            End If
        Next
        For Each sch As ScheduleColumnHeader In chkListPressureIndependent.Items
            If listCustomHeaders.Contains(sch) Then
                ' do nothing 
            Else
                listCustomHeaders.Add(sch)
                sch.Checked = (chkListWater.CheckedItems.Contains(sch))
            End If
        Next

    End Sub

    Private Sub btnSelectDeselect_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As Button = sender
        ' Any button not named exactly "btnSelectAll" clears the checks.
        Dim boolChecked As Boolean = btn.Name.Equals("btnSelectAll")
        SetChecked(tcCustomAttributes.SelectedTab, boolChecked)
    End Sub

    ''' <summary>
    ''' Acts on every CheckedListBox directly on the tab page, setting each item one by one.
    ''' </summary>
    Private Sub SetChecked(ByVal tp As TabPage, ByVal boolChecked As Boolean)
        For Each ctrl As Control In tp.Controls
            If TypeOf ctrl Is CheckedListBox Then
                Dim lbx As CheckedListBox = DirectCast(ctrl, CheckedListBox)
                For i As Integer = 0 To lbx.Items.Count - 1
                    lbx.SetItemChecked(i, boolChecked)
                Next
            End If
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' All five lists are copied back before SaveCustomColumns runs, so it sees the final order and
    ''' check states.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        SaveCustomColumnList(chkListWater, Schedule.CustomWaterColumns)
        SaveCustomColumnList(chkListSteam, Schedule.CustomSteamColumns)
        SaveCustomColumnList(chkListPressureIndependent, Schedule.CustomPressureIndependentColumns)
        SaveCustomColumnList(chkListSensors, Schedule.CustomSensorColumns)
        SaveCustomColumnList(chkListRetrofit, Schedule.CustomRetrofitColumns)

        Schedule.SaveCustomColumns()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns early when nothing is selected, so the tracked previous index is left unchanged.
    ''' </summary>
    Private Sub lbx_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim chkListBox As CheckedListBox = DirectCast(sender, CheckedListBox)
        If chkListBox.SelectedIndices.Count = 0 Then
            Exit Sub
        End If
        mvarSelectedIndexChanged = (mvarPreviousSelectedIndex <> chkListBox.SelectedIndices(0))

        mvarPreviousSelectedIndex = chkListBox.SelectedIndices(0)

        ' Only clicks in the check-box strip at the left edge, from x = 1 to 13, can toggle.
        ' Example: with item 2 selected, a click in the box of item 4 moves the selection to 4,
        ' marks the selection as changed and flips item 4's check. A further click on the same box
        ' leaves the flag False, and the toggle is left to the list box itself.
        If e.Location.X > 0 AndAlso e.Location.X < 14 Then
            ' set index should be y location divided by the itemheight (which is set to 15)
            Dim intIndex As Integer = CInt(Math.Floor(e.Y / 15))
            If mvarSelectedIndexChanged Then
                chkListBox.SetItemChecked(mvarPreviousSelectedIndex, Not chkListBox.CheckedIndices.Contains(mvarPreviousSelectedIndex))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The lookup uses the selected tab rather than the sender. Setting the text box and check box
    ''' below raises their change handlers, which write the same values back to the selected item.
    ''' </summary>
    Private Sub lbx_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim chkList As CheckedListBox = GetListBoxFromTabPage(tcCustomAttributes.SelectedTab)
        If chkList Is Nothing Then
            Exit Sub
        End If
        Dim txtCustomName As TextBox = GetTextBoxFromTabPage(tcCustomAttributes.SelectedTab)
        Dim chkCustomName As CheckBox = GetCheckBoxFromTabPage(tcCustomAttributes.SelectedTab)

        ' The name controls are usable only while an item is selected.
        txtCustomName.Enabled = (chkList.SelectedIndices.Count > 0)
        chkCustomName.Enabled = (chkList.SelectedIndices.Count > 0)

        If chkList.SelectedIndices.Count > 0 Then
            Dim sch As ScheduleColumnHeader = chkList.SelectedItem
            txtCustomName.Text = sch.CustomName
            chkCustomName.Checked = sch.UseCustomName
        Else
            txtCustomName.Text = String.Empty
            chkCustomName.Checked = False
        End If

        EnableButtons(tcCustomAttributes.SelectedTab)
    End Sub

    ''' <summary>
    ''' Returns without changes if the tab lacks a list box or either button. Example with 5 items:
    ''' index 0 enables only Down, index 4 enables only Up, index 2 enables both, and no selection
    ''' disables both.
    ''' </summary>
    Private Sub EnableButtons(ByVal tp As TabPage)
        If tp Is Nothing Then
            Exit Sub
        End If
        Dim chkList As CheckedListBox = GetListBoxFromTabPage(tp)
        If chkList Is Nothing Then
            Exit Sub
        End If
        Dim btnUp As Button = GetUpButtonFromTabPage(tp)
        If btnUp Is Nothing Then
            Exit Sub
        End If
        Dim btnDown As Button = GetDownButtonFromTabPage(tp)
        If btnDown Is Nothing Then
            Exit Sub
        End If

        Dim intIndex As Integer = If(chkList.SelectedIndices.Count = 0, -1, chkList.SelectedIndices(0))
        btnUp.Enabled = (intIndex > 0)
        btnDown.Enabled = (intIndex > -1 AndAlso intIndex < chkList.Items.Count - 1)
    End Sub

    ''' <summary>
    ''' The tracked index is taken from the newly shown tab, so the first click on that tab compares
    ''' against that tab's own selection.
    ''' </summary>
    Private Sub tcCustomAttributes_Selected(ByVal sender As Object, ByVal e As TabControlEventArgs) Handles tcCustomAttributes.Selected
        Dim tp As TabPage = e.TabPage
        Dim lbx As CheckedListBox = GetListBoxFromTabPage(e.TabPage)
        If lbx.SelectedIndices.Count = 0 Then
            mvarPreviousSelectedIndex = -1
        Else
            mvarPreviousSelectedIndex = lbx.SelectedIndices(0)
        End If

        EnableButtons(tp)
    End Sub

    Private Function GetUpButtonFromTabPage(ByVal tp As TabPage) As Button
        Return GetButtonByNameFromTabPage(tp, "Up")
    End Function

    Private Function GetDownButtonFromTabPage(ByVal tp As TabPage) As Button
        Return GetButtonByNameFromTabPage(tp, "Down")
    End Function

    ''' <summary>
    ''' Returns the first Button, in the tab's Controls order, whose name contains strName, or
    ''' Nothing when none does; matching is by substring and case-sensitive.
    ''' </summary>
    Private Function GetButtonByNameFromTabPage(ByVal tp As TabPage, ByVal strName As String) As Button
        For Each ctrl As Control In tp.Controls
            If TypeOf ctrl Is Button Then
                Dim btn As Button = DirectCast(ctrl, Button)
                If btn.Name.Contains(strName) Then
                    Return btn
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first CheckedListBox on the tab page, or Nothing; each tab is treated as having
    ''' a single list.
    ''' </summary>
    Private Function GetListBoxFromTabPage(ByVal tp As TabPage) As CheckedListBox
        For Each ctrl As Control In tp.Controls
            If TypeOf ctrl Is CheckedListBox Then
                Dim lbx As CheckedListBox = DirectCast(ctrl, CheckedListBox)
                Return lbx
            End If
        Next
        Return Nothing
    End Function

    Private Function GetTextBoxFromTabPage(ByVal tp As TabPage) As TextBox
        For Each ctrl As Control In tp.Controls
            If TypeOf ctrl Is TextBox Then
                Dim txt As TextBox = DirectCast(ctrl, TextBox)
                Return txt
            End If
        Next
        Return Nothing
    End Function

    Private Function GetCheckBoxFromTabPage(ByVal tp As TabPage) As CheckBox
        For Each ctrl As Control In tp.Controls
            If TypeOf ctrl Is CheckBox Then
                Dim chkBox As CheckBox = DirectCast(ctrl, CheckBox)
                Return chkBox
            End If
        Next
        Return Nothing
    End Function

    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As EventArgs)
        MoveSelectedItem(-1)
    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As EventArgs)
        MoveSelectedItem(1)
    End Sub

    ''' <summary>
    ''' intDirection is -1 for up and 1 for down. Staying within the list's bounds relies on
    ''' EnableButtons having disabled the button at either end.
    ''' </summary>
    Private Sub MoveSelectedItem(ByVal intDirection As Integer)
        Dim lbx As CheckedListBox = GetListBoxFromTabPage(tcCustomAttributes.SelectedTab)
        Dim intIndex As Integer = If(lbx.SelectedIndices.Count = 0, -1, lbx.SelectedIndices(0))
        If intIndex < 0 Then
            Exit Sub
        End If
        Dim item As Object = lbx.Items(intIndex)
        ' The check state is read before RemoveAt, because removing the item drops it; it is
        ' restored at the new position. Example: item 2 moved up is removed, reinserted at 1,
        ' re-checked if it was checked, and selected at 1.
        Dim boolChecked As Boolean = lbx.CheckedIndices.Contains(intIndex)
        lbx.Items.RemoveAt(intIndex)
        lbx.Items.Insert(intIndex + intDirection, item)
        lbx.SetItemChecked(intIndex + intDirection, boolChecked)
        ' Reselecting the moved item raises SelectedIndexChanged, which refreshes the name
        ' controls and the up and down buttons for the new position.
        lbx.SetSelected(intIndex + intDirection, True)
    End Sub

    ''' <summary>
    ''' One handler serves every tab's name text box; it writes to the item selected in the current
    ''' tab's list, not to a list tied to the sender.
    ''' </summary>
    Private Sub txtCustomName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCustomNameDamperActuator.TextChanged, txtCustomNamePiping.TextChanged, txtCustomNamePressureIndependent.TextChanged, txtCustomNameRetrofit.TextChanged, txtCustomNameSensors.TextChanged, txtCustomNameSteam.TextChanged, txtCustomNameWater.TextChanged
        Dim txt As TextBox = sender
        Dim lbx As CheckedListBox = GetListBoxFromTabPage(tcCustomAttributes.SelectedTab)
        Dim intIndex As Integer = If(lbx.SelectedIndices.Count = 0, -1, lbx.SelectedIndices(0))
        If intIndex < 0 Then
            Exit Sub
        End If
        Dim sch As ScheduleColumnHeader = lbx.Items(intIndex)
        sch.CustomName = txt.Text
        ' Refresh redraws the list so the changed header is shown again.
        lbx.Refresh()
    End Sub

    ''' <summary>
    ''' Like the text handler, this writes the check box state to the item selected in the current
    ''' tab's list, then redraws the list.
    ''' </summary>
    Private Sub chkUseCustomName_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseCustomNameDamperActuator.CheckedChanged, chkUseCustomNamePiping.CheckedChanged, chkUseCustomNamePressureIndependent.CheckedChanged, chkUseCustomNameRetrofit.CheckedChanged, chkUseCustomNameSensors.CheckedChanged, chkUseCustomNameSteam.CheckedChanged, chkUseCustomName.CheckedChanged
        Dim chk As CheckBox = sender
        Dim lbx As CheckedListBox = GetListBoxFromTabPage(tcCustomAttributes.SelectedTab)
        Dim intIndex As Integer = If(lbx.SelectedIndices.Count = 0, -1, lbx.SelectedIndices(0))
        If intIndex < 0 Then
            Exit Sub
        End If
        Dim sch As ScheduleColumnHeader = lbx.Items(intIndex)
        sch.UseCustomName = chk.Checked
        lbx.Refresh()


    End Sub
End Class
