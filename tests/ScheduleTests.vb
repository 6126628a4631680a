Imports Aldenor.Dalvirix

''' <summary>
''' Driving the product schedule as a user does: cells are edited and clicked through the
''' schedule's own handlers, and the dialogs they open are answered while they are shown.
''' </summary>
Friend Module ScheduleUi

    ''' <summary>
    ''' Holds the last exception raised in a UI event handler until ThrowUiError reports it; a later
    ''' error overwrites an earlier one not yet reported.
    ''' </summary>
    Private mvarUiError As Exception
    ''' <summary>
    ''' The module is shared by all tests, so the ThreadException handler is added only once per
    ''' process; this flag records that.
    ''' </summary>
    Private mvarUiErrorHooked As Boolean

    ''' <summary>
    ''' An exception in an event handler is kept (instead of Mono's modal error window) and thrown
    ''' here.
    ''' </summary>
    Public Sub ThrowUiError()
        Dim ex As Exception = mvarUiError
        ' The field is cleared before throwing, so one error is reported only once and is not
        ' blamed on a later call.
        mvarUiError = Nothing
        ' Wrapping keeps the handler's exception, with its own stack trace, as InnerException.
        If ex IsNot Nothing Then Throw New Exception("Event handler failed", ex)
    End Sub

    ''' <summary>
    ''' Main form (shown, so dialogs have an owner) with the given valve/actuator pairs added to the
    ''' Water schedule from the catalogue.
    ''' </summary>
    Public Function OpenSchedule(ParamArray pairs As String()()) As frmValveSizer
        If Not mvarUiErrorHooked Then
            ' Application.ThreadException receives exceptions thrown from event handlers on the UI
            ' thread; here they are stored instead of being shown.
            AddHandler Application.ThreadException, Sub(o, e) mvarUiError = e.Exception
            mvarUiErrorHooked = True
        End If
        ' Any error left by an earlier test is dropped so it is not reported here.
        mvarUiError = Nothing
        ' The environment is started before the main form is created.
        TestEnvironment.EnsureStarted()
        Dim frm As frmValveSizer = Program.CreateMainForm()
        frm.Show()
        ' Each pair is {valve, actuator} and goes to the Water table; with no pairs the schedule
        ' starts empty, as the retrofit tests need.
        For Each pair As String() In pairs
            AddAssembly(frm, pair(0), pair(1), ScheduleTableName.Water)
        Next
        ' Queued handlers run before errors are checked, so a failure while adding surfaces here
        ' rather than in the test's first step.
        Application.DoEvents()
        ThrowUiError()
        Return frm
    End Function

    Public Function AddAssembly(frm As frmValveSizer, strValve As String, strActuator As String, intTable As ScheduleTableName) As ScheduleRow
        ' The valve row always comes from the water selector's valve list, whichever table the
        ' assembly goes to.
        Dim drValve As DataRow = frm.WaterAssemblyPartSelector.Valves.GetValveRow(strValve)
        ' The actuator is looked up for the current region, so adding inside a RegionScope gives
        ' that region's lines, such as the AP lines that show Configure setup.
        Dim drActuator As DataRow = ActuatorTable.FindActuator(strValve, strActuator, DalvirixGlobals.Current.Region, intTable)
        ' Default application parameters are used; the returned ScheduleRow wraps the new line so
        ' tests can read its prices.
        Return frm.uctDalvirixSchedule.AddValveAssemblyToSchedule(drValve, drActuator, New ValveApplicationParameters(), intTable)
    End Function

    Public Function Find(Of T As Control)(ctl As Control, strName As String) As T
        ' Searches all nested controls and takes the first match by name; no match throws
        ' IndexOutOfRangeException and a control of another type throws InvalidCastException, so a
        ' renamed control fails the test at once.
        Return CType(ctl.Controls.Find(strName, True)(0), T)
    End Function

    Public Sub ClickCell(sched As uctDalvirixSchedule, dgv As DataGridView, intRow As Integer, strColumn As String)
        ' Calls the schedule's own CellClick handler with the column's index and the row,
        ' bypassing the mouse; Guard keeps any dialog it opens from hanging the test.
        Guard(Sub() sched.dgv_CellClick(dgv, New DataGridViewCellEventArgs(dgv.Columns(strColumn).Index, intRow)))
        ' DoEvents lets work queued by the handler finish before the caller checks the grid.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs show; a modal window still open after 10 s (a dialog or message nobody answers) is
    ''' closed and reported, so the test fails instead of waiting for ever.
    ''' </summary>
    Public Sub Guard(show As Action)
        Dim strBlocked As String = Nothing
        ' Ticks are counted at 50 ms each, so 200 of them make the 10 seconds.
        Dim intTicks As Integer = 0
        Using tmr As New Timer With {.Interval = 50}
            ' A Windows Forms timer ticks on the UI thread even while a modal dialog runs its own
            ' message loop, so this handler can close a dialog that show is waiting on.
            AddHandler tmr.Tick, Sub()
                                     intTicks += 1
                                     If intTicks < 200 Then Return
                                     tmr.Stop()
                                     ' Every modal form still open is cancelled, which closes it
                                     ' and lets show return; only the last one's type and caption
                                     ' are reported. ToList copies the list first because closing
                                     ' forms changes OpenForms.
                                     For Each frm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                         strBlocked = frm.GetType().Name & " '" & frm.Text & "'"
                                         frm.DialogResult = DialogResult.Cancel
                                     Next
                                 End Sub
            ' If show returns within 10 s, the timer is disposed with the Using block and never
            ' acts.
            tmr.Start()
            show()
            ' Handlers queued by show run before errors are checked.
            Application.DoEvents()
        End Using
        ' A handler error is thrown first, so it is reported instead of the unanswered-window
        ' message when both happen.
        ThrowUiError()
        Assert.True(strBlocked Is Nothing, "Unanswered window: " & strBlocked)
    End Sub

    ''' <summary>Types a value into a cell and leaves it, as Enter does.</summary>
    Public Sub EditCell(dgv As DataGridView, intRow As Integer, strColumn As String, strValue As String)
        dgv.CurrentCell = dgv.Rows(intRow).Cells(strColumn)
        ' BeginEdit(True) selects the cell's whole text so that the new value replaces it; the
        ' cell must be editable, or EditingControl is Nothing.
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = strValue
        ' EndEdit commits the value, which runs the schedule's end-edit handling just as leaving
        ' the cell does.
        dgv.EndEdit()
        Application.DoEvents()
        ThrowUiError()
    End Sub

    ''' <summary>"Pos PartNumber" of every grid row, in the order shown.</summary>
    Public Function Lines(dgv As DataGridView) As String()
        ' Reads each row through ScheduleRow in the grid's current order, so sorting changes the
        ' result; an empty grid gives an empty array, and an assembly's part number reads as
        ' valve+actuator.
        Return (From r As DataGridViewRow In dgv.Rows
                Let sr = New ScheduleRow(r)
                Select sr.Pos & " " & sr.RowMfgPartNumber).ToArray()
    End Function

    Public Function IsLink(cell As DataGridViewCell) As Boolean
        ' A cell counts as a link only when its own style carries an underlined font; a cell that
        ' uses the inherited font reads as no link.
        Return cell.Style.Font IsNot Nothing AndAlso cell.Style.Font.Underline
    End Function

    Public Function VisibleHeaders(dgv As DataGridView) As String()
        ' Only visible columns with a Tag are counted, ordered by DisplayIndex, which is the order
        ' on screen rather than the order of the Columns collection.
        Return (From c As DataGridViewColumn In dgv.Columns Where c.Visible AndAlso c.Tag IsNot Nothing
                Order By c.DisplayIndex Select c.HeaderText).ToArray()
    End Function

    ''' <summary>
    ''' Runs show, which opens a dialog of type T modally, and answers the dialog with answer once
    ''' it is on screen. A dialog answer leaves open is cancelled, and what answer throws is
    ''' rethrown here.
    ''' </summary>
    Public Sub WithDialog(Of T As Form)(show As Action, answer As Action(Of T))
        ' Set once the dialog has been found, so a dialog that never appears fails the check at
        ' the end.
        Dim boolShown As Boolean = False
        Dim exAnswer As Exception = Nothing
        Using tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     ' Polls every 50 ms for a visible form of type T; the first
                                     ' one found is answered and the timer stops, so answer runs
                                     ' only once.
                                     Dim frm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                     If frm Is Nothing Then Return
                                     tmr.Stop()
                                     boolShown = True
                                     Try
                                         answer(frm)
                                     Catch ex As Exception
                                         exAnswer = ex
                                     End Try
                                     ' If answer left the dialog open, Cancel closes it so that
                                     ' show can return.
                                     If frm.Visible Then frm.DialogResult = DialogResult.Cancel
                                 End Sub
            tmr.Start()
            ' Guard runs show under its 10 s watchdog while this timer polls alongside it.
            Guard(show)
        End Using
        ' The answer's failure is reported before the check that the dialog was shown.
        If exAnswer IsNot Nothing Then Throw New Exception("Answering " & GetType(T).Name & " failed", exAnswer)
        Assert.True(boolShown, GetType(T).Name & " was not shown")
    End Sub

    ''' <summary>Puts the INI file back as it was when disposed.</summary>
    Public Class IniSnapshot
        Implements IDisposable
        ''' <summary>
        ''' Field initialisers run when the snapshot is created, so it must be created before the
        ''' settings it protects change.
        ''' </summary>
        Private ReadOnly mvarFile As String = DalvirixGlobals.Current.IniFile.FileName
        ''' <summary>
        ''' Nothing here marks a file that did not exist when the snapshot was taken.
        ''' </summary>
        Private ReadOnly mvarText As String = If(System.IO.File.Exists(mvarFile), System.IO.File.ReadAllText(mvarFile), Nothing)
        Public Sub Dispose() Implements IDisposable.Dispose
            ' A file that was absent at the start is deleted again; otherwise the whole text is
            ' written back, dropping every entry written in between.
            If mvarText Is Nothing Then System.IO.File.Delete(mvarFile) Else System.IO.File.WriteAllText(mvarFile, mvarText)
        End Sub
    End Class

    ''' <summary>Runs as another region (the catalogue is the EU one) and restores EU and the INI.</summary>
    Public Class RegionScope
        Implements IDisposable
        ''' <summary>
        ''' Field initialisers run before the constructor body, so the INI is captured before the
        ''' region changes, and anything written under the other region is rolled back on dispose.
        ''' </summary>
        Private ReadOnly mvarIni As New IniSnapshot
        Public Sub New(intRegion As DalvirixRegion)
            ' From here on, AddAssembly and the schedule read this region.
            DalvirixGlobals.Current.Region = intRegion
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            ' EU is restored whatever region was current before the scope began.
            DalvirixGlobals.Current.Region = DalvirixRegion.EU
            mvarIni.Dispose()
        End Sub
    End Class

End Module

<Collection("Program")>
Public Class ScheduleTests

    ''' <summary>
    ''' Three valve/actuator pairs, added as positions 1 to 3; the second and third share an
    ''' actuator.
    ''' </summary>
    Private Shared ReadOnly ThreeAssemblies As String()() = {({"CV2-15-1", "AR24-3"}), ({"CV2-20-6.3", "AR24-SR"}), ({"CV3-15-1", "AR24-SR"})}

    Private Shared Function Water(frm As frmValveSizer) As DataGridView
        ' The Water grid, where OpenSchedule puts the pairs.
        Return frm.uctDalvirixSchedule.GetDataGridView(ScheduleTableName.Water)
    End Function

    Private Shared Sub AddAccessories(frm As frmValveSizer, intRow As Integer, ParamArray parts As String())
        Dim dgv As DataGridView = Water(frm)
        ' Clicking the accessories cell opens the accessory dialog for that line.
        WithDialog(Of frmAddAccessory)(Sub() ClickCell(frm.uctDalvirixSchedule, dgv, intRow, "AccessoryMfgPartNumber"),
                                       Sub(f)
                                           For Each lvi As ListViewItem In Find(Of ListView)(f, "lvAccessories").Items
                                               ' Every offered accessory is ticked or unticked, so
                                               ' accessories not named are removed from a line that
                                               ' already had them.
                                               lvi.Checked = parts.Contains(lvi.Text)
                                           Next
                                           ' Add applies the ticks and closes the dialog.
                                           Find(Of Button)(f, "btnAdd").PerformClick()
                                       End Sub)
    End Sub

    <Fact>
    Public Sub TagsEnteredInTheDialogAreStoredAndCountedAgainstTheQuantity()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            Dim dgv As DataGridView = Water(frm)
            ' With quantity 1 the tag is edited in the cell itself, so the cell is not a link.
            Assert.False(IsLink(dgv.Rows(0).Cells("Tag")))

            ' With a quantity above 1 the tags are edited in the dialog, one per line.
            EditCell(dgv, 0, "Qty", "3")
            Assert.True(IsLink(dgv.Rows(0).Cells("Tag")))
            Dim strCount As String = Nothing
            WithDialog(Of frmEditTags)(Sub() ClickCell(sched, dgv, 0, "Tag"),
                                       Sub(f)
                                           ' Tags split on line breaks and semicolons alike: one
                                           ' tag on the first line and two on the next give three.
                                           Find(Of TextBox)(f, "txtTags").Text = "V-1" & vbLf & "V-2;V-3"
                                           ' The count box is read before OK, while the dialog
                                           ' still shows it.
                                           strCount = Find(Of TextBox)(f, "txtTagCount").Text
                                           Find(Of Button)(f, "btnOk").PerformClick()
                                       End Sub)
            ' sr wraps the row itself, so it reads the values current at each later assertion.
            Dim sr As New ScheduleRow(dgv.Rows(0))
            Assert.Equal("3", strCount)
            ' Stored tags are joined with a space, a semicolon and a space.
            Assert.Equal("V-1 ; V-2 ; V-3", sr.Tag)
            Assert.Equal(3, sr.NumTags)
            ' The cell shows a fixed link text rather than the tags.
            Assert.Equal("Edit tags...", dgv.Rows(0).Cells("Tag").FormattedValue)
            ' Three tags for quantity 3 mark the Qty cell green.
            Assert.Equal(System.Drawing.Color.LightGreen, dgv.Rows(0).Cells("Qty").Style.BackColor)

            ' The dialog shows the stored tags one per line; two tags for three valves are flagged.
            Dim strShownTags As String = Nothing
            WithDialog(Of frmEditTags)(Sub() ClickCell(sched, dgv, 0, "Tag"),
                                       Sub(f)
                                           strShownTags = Find(Of TextBox)(f, "txtTags").Text
                                           Find(Of TextBox)(f, "txtTags").Text = "V-1" & vbNewLine & "V-2"
                                           Find(Of Button)(f, "btnOk").PerformClick()
                                       End Sub)
            ' The dialog shows each stored tag on its own line, with a line break after the last
            ' one.
            Assert.Equal("V-1" & vbNewLine & "V-2" & vbNewLine & "V-3" & vbNewLine, strShownTags)
            Assert.Equal(2, sr.NumTags)
            ' Two tags against quantity 3 mark both the Qty and the Tag cell red.
            Assert.Equal(System.Drawing.Color.Tomato, dgv.Rows(0).Cells("Qty").Style.BackColor)
            Assert.Equal(System.Drawing.Color.Tomato, dgv.Rows(0).Cells("Tag").Style.BackColor)

            ' Cancel keeps the tags.
            WithDialog(Of frmEditTags)(Sub() ClickCell(sched, dgv, 0, "Tag"),
                                       Sub(f)
                                           Find(Of TextBox)(f, "txtTags").Text = "X"
                                           ' Cancel discards the typed text, leaving the two
                                           ' stored tags.
                                           Find(Of Button)(f, "btnCancel").PerformClick()
                                       End Sub)
            Assert.Equal("V-1 ; V-2", sr.Tag)
        End Using
    End Sub

    <Fact>
    Public Sub TagCountSplitsOnSemicolonsAndCountsAnEmptyListAsNone()
        TestEnvironment.EnsureStarted()
        ' A bare DataTable with the Water schedule's columns gives a row for testing the tag count
        ' without any form.
        Dim dt As New DataTable("Water")
        ScheduleDataManager.InitializeDataTable(dt, New ScheduleDataManager().ColumnHeaders, ScheduleTableName.Water, True)
        ' The row is never added to the table; ScheduleRow works on it all the same.
        Dim sr As New ScheduleRow(dt.NewRow())
        sr.SetTag(" A;B;C ")
        ' Spaces around the whole list are trimmed, while the separators stay as given.
        Assert.Equal("A;B;C", sr.Tag)
        Assert.Equal(3, sr.NumTags)
        sr.SetTag("A;")
        ' The empty entry after a trailing semicolon still counts, so "A;" gives 2.
        Assert.Equal(2, sr.NumTags)
        sr.SetTag("")
        ' Only a wholly empty tag text counts as no tags.
        Assert.Equal(0, sr.NumTags)
    End Sub

    <Fact>
    Public Sub QuantityAndTagsRepriceTheLineAndTheApplicationTotal()
        ' The water discount multiplier is global, so its value is saved here and restored in
        ' Finally, even when an assertion fails.
        Dim dblMultiplier As Double = 0
        Using frm As frmValveSizer = OpenSchedule()
            ' Under AP the lines get net and extended prices; the form was opened empty under EU,
            ' so nothing was priced before the switch.
            Using New RegionScope(DalvirixRegion.AP)
                dblMultiplier = DalvirixGlobals.Current.CurrentWaterDiscountMultiplier
                ' A multiplier of 0.5 makes each net price half its list price.
                DalvirixGlobals.Current.CurrentWaterDiscountMultiplier = 0.5
                Try
                    Dim sr As ScheduleRow = AddAssembly(frm, "CV2-15-1", "AR24-3", ScheduleTableName.Water)
                    AddAssembly(frm, "CV2-20-6.3", "AR24-SR", ScheduleTableName.Water)
                    Application.DoEvents()
                    Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
                    Dim dgv As DataGridView = Water(frm)
                    Assert.Equal(181.0, sr.ListPrice)
                    ' A list price of 181 × 0.5 gives 90.5 net, and at quantity 1 the extended
                    ' price is the same.
                    Assert.Equal(90.5, sr.NetPrice)
                    Assert.Equal(90.5, sr.ExtendedPrice)
                    ' 204.50 is 90.5 plus 114 for the second line, so the total adds up the
                    ' extended prices.
                    Assert.Equal("$204.50", sched.txtApplicationTotal.Text)
                    Assert.Equal(204.5, sched.DataManager.GetTotalPrices())
                    ' Two lines, counted by the data manager rather than read from the text box.
                    Assert.Equal(2, sched.DataManager.GetTotalLineItems())

                    EditCell(dgv, 0, "Qty", "3")
                    Assert.Equal(3, sr.Qty)
                    ' 3 × 90.5 = 271.5, and the total becomes 271.5 + 114 = 385.50.
                    Assert.Equal(271.5, sr.ExtendedPrice)
                    Assert.Equal("$385.50", sched.txtApplicationTotal.Text)

                    ' Tags cost 10 per line, whatever their number.
                    sr.SetTag("V-1;V-2;V-3")
                    ' List price 181 + 10 = 191, net 95.5, extended 3 × 95.5 = 286.5.
                    Assert.Equal(191.0, sr.ListPrice)
                    Assert.Equal(286.5, sr.ExtendedPrice)

                    ' An empty or zero quantity becomes 1.
                    EditCell(dgv, 0, "Qty", "0")
                    Assert.Equal(1, sr.Qty)
                    ' Quantity 1 at 95.5 net gives 95.5, and the total is 95.5 + 114 = 209.50.
                    Assert.Equal(95.5, sr.ExtendedPrice)
                    Assert.Equal("$209.50", sched.txtApplicationTotal.Text)
                Finally
                    ' Restored inside the region scope, before EU and the INI are put back.
                    DalvirixGlobals.Current.CurrentWaterDiscountMultiplier = dblMultiplier
                End Try
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub EuropeanLinesKeepTheirListPriceWhenTheQuantityChanges()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim dgv As DataGridView = Water(frm)
            EditCell(dgv, 0, "Qty", "4")
            Dim sr As New ScheduleRow(dgv.Rows(0))
            ' Under EU the quantity is stored but the list price stays per unit and no extended
            ' price is computed, so that cell stays DBNull.
            Assert.Equal(4, sr.Qty)
            Assert.Equal(181.0, sr.ListPrice)
            Assert.True(IsDBNull(sr.Row("ExtendedPrice")))
        End Using
    End Sub

    <Fact>
    Public Sub FileNewAfterAQuantityEditAsksToSaveAndNoEmptiesTheScheduleWithoutAnError()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            frm.AlreadyPromptUserToSave = True
            Dim dgv As DataGridView = Water(frm)
            EditCell(dgv, 0, "Qty", "3")
            Dim listShown As New List(Of String)
            ' The answer is registered before the menu click because the save prompt appears
            ' during the click; each dialog shown is recorded in listShown.
            ProjectFileTests.WhenDialogShows(Of Form)(Sub(f) ProjectFileTests.AnswerNo(f), listShown)
            frm.mnuFileNew.PerformClick()
            ' Exactly one prompt is shown for the edited schedule.
            Assert.Single(listShown)
            Application.DoEvents()
            ' Errors from handlers that ran after answering No are raised before the grid is
            ' checked.
            ThrowUiError()
            Assert.Equal(0, dgv.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NewPositionMovesTheLineAndRenumbersTheOthers()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim dgv As DataGridView = Water(frm)
            ' One accessory under the third assembly, to check that it moves together with it.
            AddAccessories(frm, 2, "ZIS-15")
            Assert.Equal({"1 CV2-15-1+AR24-3", "2 CV2-20-6.3+AR24-SR", "3 CV3-15-1+AR24-SR", "3.1 ZIS-15"}, Lines(dgv))

            ' Setting position 1 on the third line moves it, with its accessory, to the top; the
            ' other lines shift down one.
            EditCell(dgv, 2, "Pos", "1")
            Assert.Equal({"1 CV3-15-1+AR24-SR", "1.1 ZIS-15", "2 CV2-15-1+AR24-3", "3 CV2-20-6.3+AR24-SR"}, Lines(dgv))
            ' The moved line stays selected at its new place.
            Assert.Equal(0, dgv.SelectedRows(0).Index)
            ' The link style is applied again to rows after the move.
            Assert.True(IsLink(dgv.Rows(2).Cells("AccessoryMfgPartNumber")))

            ' Position 3 for the first line sends it back to the end, which restores the starting
            ' order.
            EditCell(dgv, 0, "Pos", "3")
            Assert.Equal({"1 CV2-15-1+AR24-3", "2 CV2-20-6.3+AR24-SR", "3 CV3-15-1+AR24-SR", "3.1 ZIS-15"}, Lines(dgv))
        End Using
    End Sub

    <Fact>
    Public Sub PositionsOutsideTheScheduleEndAtItsFirstOrLastLine()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim dm As ScheduleDataManager = frm.uctDalvirixSchedule.DataManager
            ' Rows are read straight from the DataTable in table order, so Pos shows the
            ' renumbering while the rows themselves stay put.
            Dim rows = (From dr As DataRow In dm.WaterSchedule.Rows Select New ScheduleRow(dr)).ToList()
            ' A position past the last one (9 of 3) ends at 3, and the return value is the
            ' position actually given; the others move up to 1 and 2.
            Assert.Equal("3", dm.UpdateRowPosition(rows(0), "9"))
            Assert.Equal({"3", "1", "2"}, rows.Select(Function(r) r.Pos))
            ' A position of 0 ends at 1, and the others move back to 2 and 3.
            Assert.Equal("1", dm.UpdateRowPosition(rows(0), "0"))
            Assert.Equal({"1", "2", "3"}, rows.Select(Function(r) r.Pos))
            ' The same position moves nothing.
            Assert.Equal(String.Empty, dm.UpdateRowPosition(rows(1), "2"))
        End Using
    End Sub

    <Fact>
    Public Sub PosHeaderSortsTheLinesDescendingAndBack()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            Dim dgv As DataGridView = Water(frm)
            ' Calls the header-click handler directly with the Pos column and row -1, the header
            ' row, as a left click.
            Dim click = Sub() sched.dgv_ColumnHeaderMouseClick(dgv, New DataGridViewCellMouseEventArgs(dgv.Columns("Pos").Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            click()
            ' The first click sorts ascending, which matches the order already shown.
            Assert.Equal({"1 CV2-15-1+AR24-3", "2 CV2-20-6.3+AR24-SR", "3 CV3-15-1+AR24-SR"}, Lines(dgv))
            click()
            Assert.Equal({"3 CV3-15-1+AR24-SR", "2 CV2-20-6.3+AR24-SR", "1 CV2-15-1+AR24-3"}, Lines(dgv))
            ' The second click reverses the order and shows a descending glyph.
            Assert.Equal(SortOrder.Descending, dgv.Columns("Pos").HeaderCell.SortGlyphDirection)
            ' Links survive the re-sort.
            Assert.True(IsLink(dgv.Rows(0).Cells("AccessoryMfgPartNumber")))
            click()
            ' A third click returns to ascending.
            Assert.Equal("1 CV2-15-1+AR24-3", Lines(dgv)(0))
        End Using
    End Sub

    <Fact>
    Public Sub AccessoriesChosenInTheDialogBecomeLinesUnderTheAssembly()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            Dim dgv As DataGridView = Water(frm)
            Dim listOffered As List(Of String) = Nothing
            WithDialog(Of frmAddAccessory)(Sub() ClickCell(sched, dgv, 0, "AccessoryMfgPartNumber"),
                                           Sub(f)
                                               Dim lv As ListView = Find(Of ListView)(f, "lvAccessories")
                                               ' Each offered accessory is recorded as part number
                                               ' and description before any tick changes.
                                               listOffered = (From lvi As ListViewItem In lv.Items Select lvi.Text & " " & lvi.SubItems(1).Text).ToList()
                                               For Each lvi As ListViewItem In lv.Items
                                                   ' Every accessory except the auxiliary switch is
                                                   ' ticked.
                                                   lvi.Checked = lvi.Text <> "ZAUX-1"
                                               Next
                                               Find(Of Button)(f, "btnAdd").PerformClick()
                                           End Sub)
            Assert.Equal({"ZAUX-1 Auxiliary switch add-on, 1 x SPDT", "ZIS-15 Insulation shell for valves DN 15...25", "ZPC-15 Pipe connector set DN 15, threaded"}, listOffered)
            Assert.Equal({"1 CV2-15-1+AR24-3", "1.1 ZIS-15", "1.2 ZPC-15", "2 CV2-20-6.3+AR24-SR", "3 CV3-15-1+AR24-SR"}, Lines(dgv))
            Dim srPipes As New ScheduleRow(dgv.Rows(2))
            Assert.True(srPipes.IsAccessory)
            ' A 2-way valve needs two pipe connector sets.
            Assert.Equal(2, srPipes.Qty)
            ' The parent is found in the DataTable by its part number, and its AssemblyId is
            ' compared as text with ParentAssembly.
            Assert.Equal(sched.DataManager.WaterSchedule.Select("RowMfgPartNumber = 'CV2-15-1+AR24-3'")(0)("AssemblyId").ToString, srPipes.ParentAssembly)
            ' Accessory lines count in the line-item total: three assemblies plus two accessories
            ' make 5.
            Assert.Equal("5", sched.txtApplicationLineItemTotal.Text)

            ' The dialog shows the chosen ones ticked; unticking one removes its line.
            Dim listTicked As List(Of String) = Nothing
            WithDialog(Of frmAddAccessory)(Sub() ClickCell(sched, dgv, 0, "AccessoryMfgPartNumber"),
                                           Sub(f)
                                               Dim lv As ListView = Find(Of ListView)(f, "lvAccessories")
                                               listTicked = (From lvi As ListViewItem In lv.Items Where lvi.Checked Select lvi.Text).ToList()
                                               ' Unticks the second item, the insulation shell, and
                                               ' leaves the pipe connectors ticked.
                                               lv.Items(1).Checked = False
                                               Find(Of Button)(f, "btnAdd").PerformClick()
                                           End Sub)
            Assert.Equal({"ZIS-15", "ZPC-15"}, listTicked)
            Assert.Equal({"1 CV2-15-1+AR24-3", "1.1 ZPC-15", "2 CV2-20-6.3+AR24-SR", "3 CV3-15-1+AR24-SR"}, Lines(dgv))
            ' The remaining accessory keeps its quantity of 2 after being renumbered to 1.1.
            Assert.Equal(2, New ScheduleRow(dgv.Rows(1)).Qty)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstAndRemovesTheLineWithItsAccessories()
        Using New IniSnapshot
            Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
                ' The confirmation is switched on so the dialog appears; the snapshot above undoes
                ' any INI change.
                DalvirixIgnoredSettings.IgnoreConfirmDelete = False
                Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
                Dim dgv As DataGridView = Water(frm)
                AddAccessories(frm, 0, "ZIS-15", "ZPC-15")

                ' Cancel keeps the line.
                WithDialog(Of frmConfirmDelete)(Sub() ClickCell(sched, dgv, 0, "Del"), Sub(f) Find(Of Button)(f, "btnCancel").PerformClick())
                ' Three assemblies and two accessories, none of them removed.
                Assert.Equal(5, dgv.Rows.Count)

                ' Deleting an accessory renumbers the remaining ones.
                WithDialog(Of frmConfirmDelete)(Sub() ClickCell(sched, dgv, 1, "Del"), Sub(f) Find(Of Button)(f, "btnOk").PerformClick())
                ' The second accessory moves up from 1.2 to 1.1.
                Assert.Equal({"1 CV2-15-1+AR24-3", "1.1 ZPC-15", "2 CV2-20-6.3+AR24-SR", "3 CV3-15-1+AR24-SR"}, Lines(dgv))

                ' Deleting the assembly takes its accessories and closes the gap.
                WithDialog(Of frmConfirmDelete)(Sub() ClickCell(sched, dgv, 0, "Del"), Sub(f) Find(Of Button)(f, "btnOk").PerformClick())
                Assert.Equal({"1 CV2-20-6.3+AR24-SR", "2 CV3-15-1+AR24-SR"}, Lines(dgv))
                Assert.Equal("2", sched.txtApplicationLineItemTotal.Text)
                ' The link style is applied again to the first row after the rows shift.
                Assert.True(IsLink(dgv.Rows(0).Cells("AccessoryMfgPartNumber")))
                ' Confirming without ticking the box leaves the setting off.
                Assert.False(DalvirixIgnoredSettings.IgnoreConfirmDelete)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DoNotAskAgainIsSavedAndLaterDeletesGoWithoutTheDialog()
        Using New IniSnapshot
            Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
                DalvirixIgnoredSettings.IgnoreConfirmDelete = False
                Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
                Dim dgv As DataGridView = Water(frm)
                WithDialog(Of frmConfirmDelete)(Sub() ClickCell(sched, dgv, 2, "Del"),
                                                Sub(f)
                                                    ' Ticking the box before OK saves the choice to the
                                                    ' INI file.
                                                    Find(Of CheckBox)(f, "chkConfirmAsk").Checked = True
                                                    Find(Of Button)(f, "btnOk").PerformClick()
                                                End Sub)
                Assert.Equal("True", DalvirixGlobals.Current.IniFile.ReadEntry("Application", "IgnoreConfirmDelete"))
                ' With no dialog, this ClickCell returns at once; a dialog would be cancelled by
                ' Guard after 10 s and fail the test.
                ClickCell(sched, dgv, 0, "Del")
                ' Two deletes leave only the middle line, renumbered to 1.
                Assert.Equal({"1 CV2-20-6.3+AR24-SR"}, Lines(dgv))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsTheDuplicateRightAfterTheOriginalWithItsOwnAccessories()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            Dim dgv As DataGridView = Water(frm)
            AddAccessories(frm, 0, "ZIS-15", "ZPC-15")
            ' Copying the first assembly inserts the duplicate as position 2 with copies of both
            ' accessories, and the later lines move to 3 and 4.
            ClickCell(sched, dgv, 0, "Copy")
            Assert.Equal({"1 CV2-15-1+AR24-3", "1.1 ZIS-15", "1.2 ZPC-15", "2 CV2-15-1+AR24-3", "2.1 ZIS-15", "2.2 ZPC-15",
                          "3 CV2-20-6.3+AR24-SR", "4 CV3-15-1+AR24-SR"}, Lines(dgv))
            Dim srOriginal As New ScheduleRow(dgv.Rows(0))
            Dim srCopy As New ScheduleRow(dgv.Rows(3))
            ' The copy gets its own AssemblyId and its accessories point to it, so the two lines
            ' do not share accessories.
            Assert.NotEqual(srOriginal.AssemblyId, srCopy.AssemblyId)
            Assert.Equal(srCopy.AssemblyId.ToString, New ScheduleRow(dgv.Rows(4)).ParentAssembly)
            Assert.Equal(2, srCopy.GetCurrentAccessories().Count)
            Assert.Equal(2, srOriginal.GetCurrentAccessories().Count)
            Assert.True(IsLink(dgv.Rows(3).Cells("AccessoryMfgPartNumber")))

            ' A copied accessory goes right after its original under the same assembly.
            ClickCell(sched, dgv, 4, "Copy")
            ' Skip(3).Take(4) looks only at the copied assembly and its accessories: the duplicate
            ' becomes 2.2 and the pipe set moves to 2.3.
            Assert.Equal({"2 CV2-15-1+AR24-3", "2.1 ZIS-15", "2.2 ZIS-15", "2.3 ZPC-15"}, Lines(dgv).Skip(3).Take(4))
            ' srCopy reads the live row, so its accessory count rises to 3.
            Assert.Equal(3, srCopy.GetCurrentAccessories().Count)
        End Using
    End Sub

    <Fact>
    Public Sub EditLoadsTheLineIntoTheSelectorAndUpdateReplacesItInPlace()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            Dim dgv As DataGridView = Water(frm)
            Dim sel As uctWaterAssemblyPartSelectionV3 = frm.WaterAssemblyPartSelector
            dgv.ClearSelection()
            ' The second line is selected before Edit, as a user's click would do.
            dgv.Rows(1).Selected = True
            ClickCell(sched, dgv, 1, "Edit")
            ' Edit loads that line's valve into the water selector.
            Assert.Equal("CV2-20-6.3", sel.SelectedValveMfgPartNumber)
            Dim btnUpdate As Button = Find(Of Button)(sel, "btnUpdateSchedule")
            Assert.True(btnUpdate.Enabled)

            ' The user clicks the marked valve, picks another actuator and updates the line.
            Dim dgvValves As DataGridView = Find(Of DataGridView)(sel, "dgvValves")
            ' Making the selector's already selected valve cell current acts as the user's click
            ' on the marked valve.
            dgvValves.CurrentCell = dgvValves.SelectedCells(0)
            Dim dgvActuators As DataGridView = Find(Of DataGridView)(sel, "dgvActuators")
            ' The actuator is picked by part number from the bound rows; First throws if that
            ' actuator is not offered.
            dgvActuators.CurrentCell = (From r As DataGridViewRow In dgvActuators.Rows
                                        Where CType(r.DataBoundItem, DataRowView)("MfgPartNumber").ToString = "AR24-SR-S").First().Cells(0)
            btnUpdate.PerformClick()
            Application.DoEvents()
            ' Update keeps the line at position 2 and changes only its actuator.
            Assert.Equal({"1 CV2-15-1+AR24-3", "2 CV2-20-6.3+AR24-SR-S", "3 CV3-15-1+AR24-SR"}, Lines(dgv))
            Assert.Equal("AR24-SR-S", New ScheduleRow(dgv.Rows(1)).ActuatorMfgPartNumber)
            ' Only a price above zero is required, not a particular value.
            Assert.True(New ScheduleRow(dgv.Rows(1)).ListPrice > 0, "no list price")
        End Using
    End Sub

    <Fact>
    Public Sub ColumnSetShowsTechnicalOrderingOrCustomColumns()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            Dim dgv As DataGridView = Water(frm)
            ' Index 0, the starting choice, shows technical columns without prices.
            Assert.Contains("Valve type", VisibleHeaders(dgv))
            Assert.DoesNotContain("List price", VisibleHeaders(dgv))

            ' Index 1 shows ordering columns with prices and without the technical ones.
            sched.cbxShowSelection.SelectedIndex = 1
            Assert.Contains("List price", VisibleHeaders(dgv))
            Assert.DoesNotContain("Valve type", VisibleHeaders(dgv))
            ' Prices are formatted with two decimals.
            Assert.Equal("181.00", dgv.Rows(0).Cells("ListPrice").FormattedValue)

            sched.cbxShowSelection.SelectedIndex = 2
            ' The custom set is whatever the data manager holds, so the test compares against it
            ' rather than a fixed list.
            Dim expected = (From h As ScheduleColumnHeader In sched.DataManager.GetColumns(ScheduleTableName.Water, ScheduleColumnSets.Custom) Select h.GetHeaderText()).ToArray()
            Assert.Equal(expected, VisibleHeaders(dgv))
            ' The merged schedule also has a custom set.
            Assert.NotEmpty(sched.DataManager.GetColumns(ScheduleTableName.Combined, ScheduleColumnSets.Custom))

            sched.cbxShowSelection.SelectedIndex = 0
            Assert.Equal((From h As ScheduleColumnHeader In sched.DataManager.GetColumns(ScheduleTableName.Water, ScheduleColumnSets.Technical) Select h.GetHeaderText()).ToArray(), VisibleHeaders(dgv))
        End Using
    End Sub

    <Fact>
    Public Sub CustomColumnsChosenInTheDialogAreShownAndKeptInTheIni()
        ' The chosen columns are saved to the INI, which the snapshot puts back afterwards.
        Using New IniSnapshot
            Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
                Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
                Dim dgv As DataGridView = Water(frm)
                WithDialog(Of frmCustomScheduleAttributes)(
                    Sub() Find(Of Button)(sched, "btnSelectCustomAttributes").PerformClick(),
                    Sub(f)
                        Dim lst As CheckedListBox = Find(Of CheckedListBox)(f, "chkListWater")
                        Dim headers = lst.Items.Cast(Of ScheduleColumnHeader).ToList()
                        ' Location is found by its data source and unticked so that it is hidden.
                        lst.SetItemChecked(headers.FindIndex(Function(h) h.Datasource = "Location"), False)
                        ' Note goes to the front under its own name.
                        lst.SelectedIndex = headers.FindIndex(Function(h) h.Datasource = "Note")
                        ' Each Up click moves the selected item one place; the loop's end value is
                        ' taken once at the start, so the number of clicks equals the item's
                        ' starting index and brings it to the top.
                        For i As Integer = 1 To lst.SelectedIndex
                            Find(Of Button)(f, "btnWaterUp").PerformClick()
                        Next
                        Find(Of TextBox)(f, "txtCustomNameWater").Text = "Remark"
                        Find(Of CheckBox)(f, "chkUseCustomName").Checked = True
                        Find(Of Button)(f, "btnOk").PerformClick()
                    End Sub)
                ' OK switches the schedule to the custom set.
                Assert.Equal(2, sched.cbxShowSelection.SelectedIndex)
                Dim shown As String() = VisibleHeaders(dgv)
                Assert.Equal({"Remark", "Pos.", "Qty", "Tag", "Part number", "Accessories", "Valve", "Actuator"}, shown.Take(8))
                Assert.DoesNotContain("Location", shown)

                Dim ini = DalvirixGlobals.Current.IniFile
                ' The visible columns in order, without Location.
                Assert.StartsWith("scheduleNote,schedulePos,scheduleQty,scheduleTag,schedulePartNumber,", ini.ReadEntry("Schedule", "CustomWaterColumns"))
                ' The order entry keeps every column, Location included.
                Assert.StartsWith("scheduleNote,schedulePos,scheduleQty,scheduleTag,scheduleLocation,", ini.ReadEntry("Schedule", "CustomWaterColumnsOrder"))
                ' Custom properties are stored per column as source;name;flag and separated by
                ' "|": Note carries the name Remark, and Pos has none.
                Assert.StartsWith("scheduleNote;Remark;True|schedulePos;;False", ini.ReadEntry("Schedule", "CustomWaterColumnsCustomProps"))

                ' A new schedule (the next start) reads the same choice back.
                Dim listRead = (From h As ScheduleColumnHeader In New ScheduleDataManager().GetColumns(ScheduleTableName.Water, ScheduleColumnSets.Custom) Select h.GetHeaderText()).ToArray()
                ' A fresh data manager built from the INI entries alone gives the same headers as
                ' the grid shows.
                Assert.Equal(shown, listRead)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub MergedViewListsTheWaterSteamAndPressureIndependentLines()
        Using frm As frmValveSizer = OpenSchedule(({"CV2-15-1", "AR24-3"}))
            ' Steam and pressure-independent lines are added to their own tables.
            AddAssembly(frm, "SV2-15-2.5", "LV24-SR", ScheduleTableName.Steam)
            AddAssembly(frm, "PQ-15", "PQ24-SR", ScheduleTableName.PressureIndependent)
            Application.DoEvents()
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            Dim tabNames = Function() (From tp As TabPage In sched.tcSchedules.TabPages Select tp.Name).ToArray()

            ' Merging replaces the application tabs with one combined tab; the sensors tab stays.
            sched.chkMergeSchedules.Checked = True
            Assert.Equal({"tpSensors", "tpCombined"}, tabNames())
            Dim dgvCombined As DataGridView = sched.dgvCombined
            ' Combined lines come in table order: water, steam, then pressure-independent.
            Assert.Equal({"CV2-15-1+AR24-3", "SV2-15-2.5+LV24-SR", "PQ-15+PQ24-SR"},
                         From r As DataGridViewRow In dgvCombined.Rows Select CStr(r.Cells("RowMfgPartNumber").Value))
            Assert.Equal("Part number", dgvCombined.Columns("RowMfgPartNumber").HeaderText)
            ' The rating is shown with its unit in the combined grid.
            Assert.Equal("1.00 m³/h", dgvCombined.Rows(0).Cells("ValveCvRating").Value)

            sched.chkMergeSchedules.Checked = False
            ' Unmerging brings back every tab in its original order.
            Assert.Equal({"tpWater", "tpSteam", "tpPressureIndependent", "tpRetrofit", "tpSensors"}, tabNames())
        End Using
    End Sub

    <Fact>
    Public Sub LineCountFollowsTheTabShown()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            ' The line count follows the selected tab once the tab change has been handled.
            sched.tcSchedules.SelectedTab = sched.tpSteam
            Application.DoEvents()
            Assert.Equal("0", sched.txtApplicationLineItemTotal.Text)
            sched.tcSchedules.SelectedTab = sched.tpWater
            Application.DoEvents()
            Assert.Equal("3", sched.txtApplicationLineItemTotal.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CombinedPageShowsTheCaptionsAndCountsTheMergedLines()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            AddAssembly(frm, "SV2-15-2.5", "LV24-SR", ScheduleTableName.Steam)
            Application.DoEvents()
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            sched.chkMergeSchedules.Checked = True
            ' Showing the page binds the grid again under Mono.
            sched.tcSchedules.SelectedTab = sched.tpCombined
            Application.DoEvents()
            Assert.Equal("Part number", sched.dgvCombined.Columns("RowMfgPartNumber").HeaderText)
            ' Four lines: three water lines plus one steam line.
            Assert.Equal("4", sched.txtApplicationLineItemTotal.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CtrlCCopiesTheSelectedLineAsShown()
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
            Dim dgv As DataGridView = Water(frm)
            dgv.ClearSelection()
            dgv.Rows(1).Selected = True
            ' Calls the key handler directly with Ctrl+C, which copies the selected row.
            sched.dgv_KeyDown(dgv, New KeyEventArgs(Keys.Control Or Keys.C))
            ' The copied cells are separated by tabs.
            Dim cells As String() = Clipboard.GetText().Split(ControlChars.Tab)
            ' The schedule name, then the visible columns in order, without the accessories column.
            Assert.Equal({"Water", "2", "1", "", "", "CV2-20-6.3+AR24-SR", "CV2-20-6.3", "AR24-SR"}, cells.Take(8))
            Assert.Equal(VisibleHeaders(dgv).Length, cells.Length)
        End Using
    End Sub

    <Fact>
    Public Sub DatasheetLinkOpensTheLinesPdfInTheViewer()
        Dim pdfList As PdfFileList = Nothing
        Using frm As frmValveSizer = OpenSchedule(ThreeAssemblies)
            ' Backslashes are turned into slashes, so the built path uses one kind of separator
            ' throughout.
            Dim strFolder As String = DalvirixGlobals.Current.PdfFilesFolder.Replace("\", "/")
            Dim strPdf As String = strFolder & "cv3_ar24.pdf"
            ' A placeholder PDF is made only if none exists, and only a file made here is deleted
            ' afterwards.
            Dim boolCreated As Boolean = Not System.IO.File.Exists(strPdf)
            ' The current PDF list is saved here and put back in Finally.
            pdfList = DalvirixGlobals.Current.PdfFileList
            Try
                System.IO.Directory.CreateDirectory(strFolder)
                If boolCreated Then System.IO.File.WriteAllText(strPdf, "%PDF-1.4")
                DalvirixGlobals.Current.PdfFileList = Nothing

                Dim dgv As DataGridView = Water(frm)
                Assert.True(IsLink(dgv.Rows(2).Cells("AssemblyDatasheet")))
                ' OpenedInViewer returns the path the click passed to the viewer, which must be
                ' the third line's file.
                Assert.EndsWith("cv3_ar24.pdf", TestEnvironment.OpenedInViewer(Sub() ClickCell(frm.uctDalvirixSchedule, dgv, 2, "AssemblyDatasheet")))
            Finally
                DalvirixGlobals.Current.PdfFileList = pdfList
                If boolCreated AndAlso System.IO.File.Exists(strPdf) Then System.IO.File.Delete(strPdf)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SetupCodeChosenInTheDialogGoesToTheTickedLinesAndGivesTheirPartNumbers()
        Using frm As frmValveSizer = OpenSchedule(({"CV2-15-1", "AR24-3"}))
            ' Europe offers neither setup codes nor program codes.
            Dim dgv As DataGridView = Water(frm)
            ' Under EU neither cell is a link.
            Assert.False(IsLink(dgv.Rows(0).Cells("SetupCode")))
            Assert.False(IsLink(dgv.Rows(0).Cells("PCode")))

            ' The three pairs are added again under AP, while the first line stays the EU one.
            Using New RegionScope(DalvirixRegion.AP)
                For Each pair In ThreeAssemblies
                    AddAssembly(frm, pair(0), pair(1), ScheduleTableName.Water)
                Next
                Application.DoEvents()
                Dim sched As uctDalvirixSchedule = frm.uctDalvirixSchedule
                ' AP lines show Configure setup in place of a part number until a setup code is
                ' chosen.
                Assert.Equal({"1 CV2-15-1+AR24-3", "2 Configure setup", "3 Configure setup", "4 Configure setup"}, Lines(dgv))
                Assert.True(IsLink(dgv.Rows(1).Cells("SetupCode")))
                ' Each unset line blocks saving and is listed with its schedule and position, one
                ' per line.
                Assert.Equal("Schedule: Water, Pos: 2" & vbCrLf & "Schedule: Water, Pos: 3" & vbCrLf & "Schedule: Water, Pos: 4" & vbCrLf, sched.ValidateSchedulesForSaving())

                Dim listCodes As List(Of String) = Nothing
                Dim intListed As Integer = 0
                WithDialog(Of frmSetupCode)(Sub() ClickCell(sched, dgv, 1, "SetupCode"),
                                            Sub(f)
                                                Dim cbx As ComboBox = Find(Of ComboBox)(f, "cbxSetups")
                                                listCodes = (From o In cbx.Items Select cbx.GetItemText(o)).ToList()
                                                ' The code is chosen by its displayed name.
                                                cbx.SelectedIndex = listCodes.IndexOf("Normally closed")
                                                ' Configure multiple lists the schedule's lines so
                                                ' that the code can go to several of them.
                                                Find(Of CheckBox)(f, "chkConfigureMultiple").Checked = True
                                                Dim dgvRows As DataGridView = Find(Of DataGridView)(f, "dgvScheduleRows")
                                                ' All four lines are listed, including the EU one.
                                                intListed = dgvRows.Rows.Count
                                                ' Everything is deselected first, so only the lines
                                                ' ticked next receive the code.
                                                Find(Of Button)(f, "btnDeselectAll").PerformClick()
                                                For Each r As DataGridViewRow In dgvRows.Rows
                                                    ' The dialog's grid is bound to ScheduleRow objects.
                                                    Dim sr As ScheduleRow = CType(r.DataBoundItem, ScheduleRow)
                                                    If sr.Pos = "2" OrElse sr.Pos = "4" Then r.Cells("colInclude").Value = True
                                                Next
                                                Find(Of Button)(f, "btnSelect").PerformClick()
                                            End Sub)
                Assert.Equal({"Normally open", "Normally closed", "Reduced Kvs", "Custom setting"}, listCodes)
                Assert.Equal(4, intListed)
                Assert.Equal({"1 CV2-15-1+AR24-3", "2 CV2-15-1+AR24-3", "3 Configure setup", "4 CV3-15-1+AR24-SR"}, Lines(dgv))
                Dim sr2 As New ScheduleRow(dgv.Rows(1))
                Assert.Equal("Normally closed", sr2.SetupCode)
                ' The chosen code's id is stored on the line as well.
                Assert.Equal("4", sr2.Row("SetupCodeId").ToString)
                ' Only position 3 still blocks saving.
                Assert.Equal("Schedule: Water, Pos: 3" & vbCrLf, sched.ValidateSchedulesForSaving())

                ' Without Configure multiple only the clicked line is set.
                WithDialog(Of frmSetupCode)(Sub() ClickCell(sched, dgv, 2, "SetupCode"),
                                            Sub(f)
                                                Dim cbx As ComboBox = Find(Of ComboBox)(f, "cbxSetups")
                                                ' The first code is chosen, without Configure
                                                ' multiple.
                                                cbx.SelectedIndex = 0
                                                Find(Of Button)(f, "btnSelect").PerformClick()
                                            End Sub)
                Assert.Equal("Normally open", New ScheduleRow(dgv.Rows(2)).SetupCode)
                Assert.Equal("3 CV2-20-6.3+AR24-SR", Lines(dgv)(2))
                ' No line is left unset, so the validation text is empty.
                Assert.Equal(String.Empty, sched.ValidateSchedulesForSaving())
            End Using
        End Using
    End Sub

End Class
