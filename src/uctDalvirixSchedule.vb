'
'  uctDalvirixSchedule.vb
'
'
'  User Control to maintain a list of application parts.

Imports System.Collections.ObjectModel
Imports System.Xml
Imports Aldenor.Data
Imports Aldenor.IO
Imports Aldenor.Types
Imports Aldenor.Windows.Forms

''' <summary>
''' Shows the project's schedules as one data-bound grid per application tab and keeps them in step
''' with a ScheduleDataManager. Initialize builds the grids once. LoadScheduleTables re-arranges
''' their columns whenever the column set changes. Grid events then format cells, run the per-row
''' buttons and links, renumber positions and refresh the totals. The shared Ignore flags stop those
''' handlers from re-entering while many rows change at once. The host form reaches the control
''' through ValveSizer, and SelectedRow carries the row being edited between the Edit button and the
''' UpdateCurrent methods.
''' </summary>
Public Class uctDalvirixSchedule

#Region " Variables "
    ''' <summary>
    ''' Host form that this control calls back for grid styling, part-selection switching and row
    ''' editing; it must be set, as Initialize does first, before any grid is formatted.
    ''' </summary>
    Private mvarValveSizer As IValveSizerForm
    Private mvarSchedule As ScheduleDataManager
    ''' <summary>
    ''' Stored by the Edit button in dgcButtonClick and read by the UpdateCurrent methods, which
    ''' write the host's new selection back into this same row.
    ''' </summary>
    Private mvarSelectedRow As ScheduleRow 'Row that is currently being selected by the User
    ''' <summary>
    ''' While True, dgv_DataBindingComplete and dgv_CellFormatting return at once, so bulk changes
    ''' are not reformatted row by row; callers set it around such changes and then run one full
    ''' formatting pass.
    ''' </summary>
    Private mvarIgnoreDatabinding As Boolean = False
    ''' <summary>
    ''' Tab pages taken out of tcSchedules by AddRemoveScheduleTabs, keyed by page name; it holds
    ''' either the Combined page alone or the four pages hidden while schedules are merged.
    ''' </summary>
    Private colRemovedTabs As New Collection
    ''' <summary>
    ''' Stops dgv_CellValueChanged from reacting to the Pos writes that repositioning and row
    ''' copying make themselves.
    ''' </summary>
    Private mvarIgnoreCellValueChanged As Boolean = False
    ''' <summary>
    ''' Set by the Copy button and by a Pos edit to the position the row ended up at;
    ''' dgv_CellEndEdit selects the row with that Pos and clears it again.
    ''' </summary>
    Private mvarNewPos As String = String.Empty               ' Position for the row that we are in the process changing via sorting
    ''' <summary>
    ''' Raised around DataManager.DeleteRow in the Delete button handler and lowered straight after.
    ''' </summary>
    Private mvarIgnoreCellValidating As Boolean = False
#End Region

#Region " Properties "
    Public Property DataManager() As ScheduleDataManager
        Get
            Return mvarSchedule
        End Get
        Set(ByVal Value As ScheduleDataManager)
            mvarSchedule = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps the combo box index to a column set: 0 gives Technical, 1 Ordering, and any other
    ''' index, including -1 with nothing selected, gives Custom.
    ''' </summary>
    Public ReadOnly Property SelectedColumnSet() As ScheduleColumnSets
        Get
            If Me.cbxShowSelection.SelectedIndex = 0 Then
                SelectedColumnSet = ScheduleColumnSets.Technical
            ElseIf Me.cbxShowSelection.SelectedIndex = 1 Then
                SelectedColumnSet = ScheduleColumnSets.Ordering
            Else
                SelectedColumnSet = ScheduleColumnSets.Custom
            End If
        End Get
    End Property

    Public Property ValveSizer() As IValveSizerForm
        Get
            Return mvarValveSizer
        End Get
        Set(ByVal Value As IValveSizerForm)
            mvarValveSizer = Value
        End Set
    End Property

    Public Property SelectedRow() As ScheduleRow
        Get
            Return mvarSelectedRow
        End Get
        Set(ByVal Value As ScheduleRow)
            mvarSelectedRow = Value
        End Set
    End Property

    ''' <summary>
    ''' Compares the selected page object against each known tab; the Combined and quick quote
    ''' pages, or no page at all, fall through to Unknown, which UpdateApplicationPrice treats as
    ''' "sum the valve schedules".
    ''' </summary>
    Public ReadOnly Property ActiveApplicationTab() As ScheduleTableName
        Get
            If tpWater.Equals(tcSchedules.SelectedTab) Then
                ActiveApplicationTab = ScheduleTableName.Water
            ElseIf tpSteam.Equals(tcSchedules.SelectedTab) Then
                ActiveApplicationTab = ScheduleTableName.Steam
            ElseIf tpPressureIndependent.Equals(tcSchedules.SelectedTab) Then
                ActiveApplicationTab = ScheduleTableName.PressureIndependent
            ElseIf tpDamperActuator.Equals(tcSchedules.SelectedTab) Then
                ActiveApplicationTab = ScheduleTableName.DamperActuator
            ElseIf tpRetrofit.Equals(tcSchedules.SelectedTab) Then
                ActiveApplicationTab = ScheduleTableName.Retrofit
            ElseIf tpPiping.Equals(tcSchedules.SelectedTab) Then
                ActiveApplicationTab = ScheduleTableName.Piping
            ElseIf tpSensors.Equals(tcSchedules.SelectedTab) Then
                ActiveApplicationTab = ScheduleTableName.Sensors
            Else
                ActiveApplicationTab = ScheduleTableName.Unknown
            End If
        End Get
    End Property

    ''' <summary>
    ''' Public view of mvarIgnoreDatabinding, so outside code can suspend the per-row formatting
    ''' while it edits schedule rows.
    ''' </summary>
    Public Property IgnoreDatabinding() As Boolean
        Get
            Return mvarIgnoreDatabinding
        End Get
        Set(ByVal Value As Boolean)
            mvarIgnoreDatabinding = Value
        End Set
    End Property
#End Region

#Region " Initialize "
    ''' <summary>
    ''' The order of steps matters here: ValveSizer must be stored before the grids are formatted
    ''' through it, and DataManager must exist before the combo box index is set and before
    ''' LoadScheduleManager binds the tables. Tabs are removed by region before
    ''' AddRemoveScheduleTabs runs, because that method parks whatever page is last at that moment.
    ''' </summary>
    Public Sub Initialize(formValveSizer As IValveSizerForm)
        '
        ' Initialize this control and its data manager
        '
        ValveSizer = formValveSizer

        '
        ' Create the Schdule Data Manager object
        '
        DataManager = New ScheduleDataManager

        '
        ' Set Language Translations
        '
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        '
        ' Put in controls
        '
        cbxShowSelection.Items.Clear()
        cbxShowSelection.Items.Add(DalvirixTextTranslations.GetText("optShowValveSelection", ""))
        cbxShowSelection.Items.Add(DalvirixTextTranslations.GetText("optShowPriceAndNotes", ""))
        cbxShowSelection.Items.Add(DalvirixTextTranslations.GetText("optShowCustom", ""))
        ' Setting the index raises cbxShowSelection_SelectedIndexChanged, which already runs
        ' LoadScheduleTables(False) with the Technical column set.
        cbxShowSelection.SelectedIndex = 0

        '
        '  Setup the DataGridViews common formatting options.
        '
        FormatScheduleDataGridView(dgvScheduleWater)
        FormatScheduleDataGridView(dgvScheduleSteam)
        FormatScheduleDataGridView(dgvSchedulePressureIndependent)
        FormatScheduleDataGridView(dgvScheduleRetrofit)
        FormatScheduleDataGridView(dgvScheduleSensors)

        '
        '  Correct the controls if necessary
        '
        CorrectControlPositioning()

        '
        ' Set Application Totals Controls
        '
        ValveSizer.SetControlsVisible(New Control() {lblGrandTotal, txtGrandTotal, lblApplicationTotal, txtApplicationTotal}, False)

        '
        ' Only have the Water, Pressure Independent and Steam tabs if Valves Only
        '
        If DalvirixGlobals.Current.ValvesOnly OrElse (DalvirixGlobals.Current.Region = DalvirixRegion.EU) Then
            ' With ValvesOnly set, or in the EU region, the damper actuator and piping pages are
            ' taken out; AP drops piping on its own below, and every region except AM loses the
            ' quick quote page.
            tcSchedules.TabPages.Remove(tpDamperActuator)
            Dim boolRemoveRetrofitSchedule As Boolean = False
            tcSchedules.TabPages.Remove(tpPiping)
        End If

        ' AP countries don't have piping packages
        If DalvirixGlobals.Current.Region = DalvirixRegion.AP Then tcSchedules.TabPages.Remove(tpPiping)
        ' Only AM quotes loose parts
        If DalvirixGlobals.Current.Region <> DalvirixRegion.AM Then tcSchedules.TabPages.Remove(tpQuickQuote)

        '
        ' Load the images on the buttons on the Schedule
        '
        LoadScheduleButtonImages()

        '
        ' Load the Schedule
        '
        LoadScheduleManager()     ' Load up the schedules
        '
        ' Add/Remove Schedule Tabs
        '
        AddRemoveScheduleTabs()

        '
        ' Configure post-initialization units
        '
        ConfigureUnits()
    End Sub

    ''' <summary>
    ''' Applies the host's shared grid styling first and then overrides two settings, so column
    ''' widths stay as set in code and the cells can be edited.
    ''' </summary>
    Private Sub FormatScheduleDataGridView(dgv As DataGridView)
        ValveSizer.FormatDataGridView(dgv)
        dgv.AllowUserToResizeColumns = False
        dgv.ReadOnly = False
    End Sub

#End Region

#Region " CorrectControlPositioning "
    ''' <summary>
    ''' Sizes the view-selection combo box to its widest translated item, then lines the merge check
    ''' box and the combo up to the left of the custom attributes button.
    ''' </summary>
    Private Sub CorrectControlPositioning()
        '
        ' Routine to adjust placement of certain controls
        '
        Dim intWidth As Integer
        Dim strItem As String
        Dim grCheck As Graphics = cbxShowSelection.CreateGraphics()

        '
        '  Calculuate and set the correct width of the combo box.
        '
        For Each strItem In cbxShowSelection.Items()
            intWidth = System.Math.Max(intWidth, CInt(grCheck.MeasureString(strItem, cbxShowSelection.Font).Width))
        Next strItem
        ' Adds a margin to the widest item; for example, items measuring 97.2 and 143.7 pixels
        ' give CInt 144, so the box becomes 154 pixels wide.
        cbxShowSelection.Width = intWidth + 10

        '  Set the placement.
        Call Adjust3ControlPositioning(chkMergeSchedules, cbxShowSelection, btnSelectCustomAttributes)
    End Sub

    ''' <summary>
    ''' Places ctlMid just left of ctlRight and ctlLeft just left of ctlMid, with a 6 pixel gap each
    ''' time, keeping their Y positions. For example, with ctlRight at X 500, a 120 wide ctlMid goes
    ''' to X 374, and a 100 wide ctlLeft goes to X 268.
    ''' </summary>
    Public Sub Adjust3ControlPositioning(ctlLeft As Control, ctlMid As Control, ctlRight As Control)
        ctlMid.Location = New System.Drawing.Point(ctlRight.Location.X - (ctlMid.Width + 6), ctlMid.Location.Y)
        ctlLeft.Location = New System.Drawing.Point(ctlMid.Location.X - (ctlLeft.Width + 6), ctlLeft.Location.Y)
    End Sub

    ''' <summary>
    ''' Same as one step of Adjust3ControlPositioning: ctlLeft ends 6 pixels to the left of
    ''' ctlRight's X.
    ''' </summary>
    Private Sub AdjustPositioning(ctlLeft As Control, ctlRight As Control)
        ctlLeft.Location = New System.Drawing.Point(ctlRight.Location.X - (ctlLeft.Width + 6), ctlLeft.Location.Y)
    End Sub

#End Region

#Region " FormLoad "

    ''' <summary>
    ''' Called only from Initialize, so the True argument builds the grid columns and bindings as
    ''' well as arranging them.
    ''' </summary>
    Private Sub LoadScheduleManager()
        '
        ' Load the Schedule Tables
        '
        LoadScheduleTables(True)
    End Sub

    ''' <summary>
    ''' The resource names come from the translation table, so each language can supply its own
    ''' button image.
    ''' </summary>
    Private Sub LoadScheduleButtonImages()
        '
        ' Routine to set the Image Translations on the buttons for the Schedule user Control
        ' in order to do this - it is necessary to toss the image out of the button and place it
        ' in the background. 
        '
        Dim strExcelImage As String = DalvirixTextTranslations.GetText("btnExcelImage", "")
        Dim strSaveImage As String = DalvirixTextTranslations.GetText("btnSaveImage", "")
        Dim strPrintImage As String = DalvirixTextTranslations.GetText("btnPrintImage", "")
        Dim strEmailImage As String = DalvirixTextTranslations.GetText("btnEmailImage", "")

        btnExportToExcel.BackgroundImage = My.Resources.ResourceManager.GetObject(strExcelImage)
        ' A name that is not in the resources gives Nothing, and the English image is used
        ' instead; the same fallback follows for the other three buttons.
        If btnExportToExcel.BackgroundImage Is Nothing Then btnExportToExcel.BackgroundImage = My.Resources.EN_Excel_fw
        btnExportToExcel.BackgroundImageLayout = ImageLayout.Stretch
        btnExportToExcel.Image = Nothing

        btnSaveProject.BackgroundImage = My.Resources.ResourceManager.GetObject(strSaveImage)
        If btnSaveProject.BackgroundImage Is Nothing Then btnSaveProject.BackgroundImage = My.Resources.EN_save_fw
        btnSaveProject.BackgroundImageLayout = ImageLayout.Stretch
        btnSaveProject.Image = Nothing

        btnPrintProject.BackgroundImage = My.Resources.ResourceManager.GetObject(strPrintImage)
        If btnPrintProject.BackgroundImage Is Nothing Then btnPrintProject.BackgroundImage = My.Resources.EN_print_fw
        btnPrintProject.BackgroundImageLayout = ImageLayout.Stretch
        btnPrintProject.Image = Nothing

        btnSendEmail.BackgroundImage = My.Resources.ResourceManager.GetObject(strEmailImage)
        If btnSendEmail.BackgroundImage Is Nothing Then btnSendEmail.BackgroundImage = My.Resources.EN_email_fw
        btnSendEmail.BackgroundImageLayout = ImageLayout.Stretch
        btnSendEmail.Image = Nothing
    End Sub

#End Region

#Region " Select Custom Attributes "
    ''' <summary>
    ''' Re-arranges the existing grids for the new column set without rebuilding their columns or
    ''' bindings.
    ''' </summary>
    Private Sub cbxShowSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxShowSelection.SelectedIndexChanged
        '
        '  Change the column set shown in the schedules.
        '
        Call LoadScheduleTables(False)
    End Sub

    ''' <summary>
    ''' The dialog gets the data manager and the name of the current tab page; its result decides
    ''' whether the Custom view needs reloading.
    ''' </summary>
    Private Sub btnSelectCustomAttributes_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectCustomAttributes.Click
        '
        ' Configure Custom Items for the Schedule Table
        '
        Dim frmNew As New frmCustomScheduleAttributes
        frmNew.Initialize(DataManager, tcSchedules.SelectedTab.Name)
        If frmNew.ShowDialog() = DialogResult.OK Then
            ' When Custom is not yet selected, changing the index reloads the tables through
            ' cbxShowSelection_SelectedIndexChanged; when it already is, no event fires, so the
            ' reload is called directly.
            If Not cbxShowSelection.SelectedIndex = 2 Then
                cbxShowSelection.SelectedIndex = 2
            Else
                LoadScheduleTables(False)
            End If
        End If
    End Sub
#End Region

#Region " InitializeScheduleTable "

    ''' <summary>
    ''' Rebuilds every column of one grid and binds it to dt. Button columns come first, followed by
    ''' one column for each header that belongs to this table, in DataManager.ColumnHeaders order.
    ''' LoadScheduleTable later reads each non-button column's Tag as its ScheduleColumnHeader and
    ''' decides visibility and order. With dt Nothing the columns are built, but the grid stays
    ''' unbound, IgnoreSelectionChanged stays True and no event handlers are attached.
    ''' </summary>
    Public Sub InitializeScheduleTable(intScheduleTableName As ScheduleTableName, dgv As DalvirixDataGridView, dt As DataTable)
        dgv.IgnoreSelectionChanged = True
        dgv.Columns.Clear()

        '
        '  Put in the edit and delete buttons
        '
        Dim intColumnSet = SelectedColumnSet
        Dim ImageColumn As DataGridViewImageButtonColumn
        ' The combined grid gets no Edit, Delete or Copy buttons. These button columns carry no
        ' Tag, which is how LoadScheduleTable and GetVisibleScheduleColumnHeaders tell them apart
        ' from data columns, and their Text is what dgcButtonClick switches on.
        If Not intScheduleTableName = ScheduleTableName.Combined Then
            ImageColumn = New DataGridViewImageButtonColumn
            ImageColumn.Text = "Edit"
            ImageColumn.Name = "Edit"
            ImageColumn.CellTemplate.ToolTipText = DalvirixTextTranslations.GetText("btnEditScheduleItem", "")
            ImageColumn.HeaderText = ""
            ImageColumn.UseColumnTextForButtonValue = True
            ImageColumn.MinimumWidth = 25
            ' The file path is turned to forward slashes, a separator that both Windows and Unix
            ' file APIs accept.
            ImageColumn.Image = System.Drawing.Image.FromFile((DalvirixGlobals.Current.ApplicationPath(True) & "Resources/edit.png").Replace("\", "/"))
            dgv.Columns.Add(ImageColumn)

            ImageColumn = New DataGridViewImageButtonColumn
            ImageColumn.Text = "Del"
            ImageColumn.Name = "Del"
            ImageColumn.HeaderText = ""
            ImageColumn.CellTemplate.ToolTipText = DalvirixTextTranslations.GetText("btnDeleteScheduleItem", "")
            ImageColumn.UseColumnTextForButtonValue = True
            ImageColumn.MinimumWidth = 25
            ImageColumn.Image = System.Drawing.Image.FromFile((DalvirixGlobals.Current.ApplicationPath(True) & "Resources/delete.png").Replace("\", "/"))
            dgv.Columns.Add(ImageColumn)

            ImageColumn = New DataGridViewImageButtonColumn
            ImageColumn.Text = "Copy"
            ImageColumn.Name = "Copy"
            ImageColumn.HeaderText = ""
            ImageColumn.CellTemplate.ToolTipText = DalvirixTextTranslations.GetText("btnDuplicateRow", "")
            ImageColumn.UseColumnTextForButtonValue = True
            ImageColumn.MinimumWidth = 25
            ImageColumn.Image = System.Drawing.Image.FromFile((DalvirixGlobals.Current.ApplicationPath(True) & "Resources/duplicate.png").Replace("\", "/"))
            dgv.Columns.Add(ImageColumn)
        End If

        '
        ' Loop through the columns and create the appropriate ones for the given Application
        '
        For Each dvrCH As ScheduleColumnHeader In DataManager.ColumnHeaders
            '
            ' Is this column part of the given table (Application)??
            '
            If Not dvrCH.HasScheduleTable(intScheduleTableName) Then
                Continue For
            End If

            '
            '  Put in the column and set the default name for this column (may be modifed in LoadTable).
            '
            dgv.Columns.Add(dvrCH.GetDgvHeader)

        Next

        '
        '  Set up the DataGridView formatting and bind the data.
        '
        If dt IsNot Nothing Then
            '
            ' Set the DataSource for the DataGridView
            '
            Dim dv As New DataView(dt)
            ' Rows are shown in numeric position order; dgv_ColumnHeaderMouseClick flips this same
            ' sort, and GetDgvDataView returns this view to the other handlers.
            dv.Sort = "PosNumeric ASC"
            Dim bs As New BindingSource()
            bs.DataSource = dv
            ' The grid is bound through a BindingSource over the DataView, and GetDgvDataView and
            ' dgv_CellValueChanged cast DataSource back to exactly this shape.
            dgv.DataSource = bs
            ' Mono's grid raises neither DataBindingComplete nor RowsAdded when rows are added, removed
            ' or reordered in the bound view, so the rows are formatted and the totals updated here.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler bs.ListChanged, Sub(o, ev) If ev.ListChangedType <> System.ComponentModel.ListChangedType.ItemChanged Then dgv_DataBindingComplete(dgv, Nothing) : UpdatePrices()

            '
            '  Configure the DataGridView
            '
            dgv.IgnoreSelectionChanged = False
            ' Editing starts as soon as a cell is entered, which is why the numeric-key filter is
            ' hooked up in dgv_EditControlShown rather than on a separate begin-edit step.
            dgv.EditMode = DataGridViewEditMode.EditOnEnter
            dgv.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            dgv.ShowCellToolTips = True
            dgv.RowTemplate.Height = 25

            ' Handlers are attached only on this path, so a grid bound here gets the full
            ' behaviour of the cell formatting, click, edit, copy and sort handlers below.
            AddHandler dgv.DataBindingComplete, AddressOf dgv_DataBindingComplete
            AddHandler dgv.CellFormatting, AddressOf dgv_CellFormatting
            AddHandler dgv.CellEndEdit, AddressOf dgv_CellEndEdit
            AddHandler dgv.CellValidating, AddressOf dgv_CellValidating
            AddHandler dgv.CellValidated, AddressOf dgv_CellValidated
            AddHandler dgv.CellValueChanged, AddressOf dgv_CellValueChanged
            AddHandler dgv.EditingControlShowing, AddressOf dgv_EditControlShown
            AddHandler dgv.RowPrePaint, AddressOf dgv_RowPrePaint
            AddHandler dgv.SelectionChanged, AddressOf dgv_SelectionChanged
            AddHandler dgv.CellClick, AddressOf dgv_CellClick
            AddHandler dgv.CellMouseClick, AddressOf dgv_MouseClick
            AddHandler dgv.RowsAdded, AddressOf dgv_RowsAdded
            AddHandler dgv.KeyDown, AddressOf dgv_KeyDown
            AddHandler dgv.KeyPress, AddressOf dgv_CellKeyPress
            AddHandler dgv.KeyUp, AddressOf dgv_KeyDown
            AddHandler dgv.ColumnHeaderMouseClick, AddressOf dgv_ColumnHeaderMouseClick
            AddHandler dgv.KeyPress, AddressOf dgv_CellKeyPress
        End If
    End Sub

    ''' <summary>
    ''' Builds the columns of a grid that spans the water, steam and pressure independent schedules
    ''' and binds it sorted by position. Each header is added once if it belongs to any of the three
    ''' tables. No button columns are made, and only the DataBindingComplete handler is attached.
    ''' </summary>
    Public Sub InitializeCombinedScheduleTable(intScheduleTableName As ScheduleTableName, dgv As DalvirixDataGridView, dt As DataTable)
        dgv.IgnoreSelectionChanged = True
        dgv.Columns.Clear()

        Dim intColumnSet = SelectedColumnSet

        '
        ' Loop through the columns and create the appropriate ones for the given Application
        '
        For Each dvrCH As ScheduleColumnHeader In DataManager.ColumnHeaders

            ' The ElseIf chain stops at the first table that matches, so a header shared by
            ' several valve tables still yields just one column.
            If dvrCH.HasScheduleTable(ScheduleTableName.Water) Then
                '
                '  Put in the column and set the default name for this column (may be modifed in LoadTable).
                '
                dgv.Columns.Add(dvrCH.GetDgvHeader)
            ElseIf dvrCH.HasScheduleTable(ScheduleTableName.Steam) Then
                '
                '  Put in the column and set the default name for this column (may be modifed in LoadTable).
                '
                dgv.Columns.Add(dvrCH.GetDgvHeader)
            ElseIf dvrCH.HasScheduleTable(ScheduleTableName.PressureIndependent) Then
                '
                '  Put in the column and set the default name for this column (may be modifed in LoadTable).
                '
                dgv.Columns.Add(dvrCH.GetDgvHeader)
            Else
                Continue For
            End If

        Next dvrCH

        '
        '  Set up the DataGridView formatting and bind the data.
        '
        If dt IsNot Nothing Then
            '
            ' Set the DataSource for the DataGridView
            '

            Dim dv As New DataView(dt)
            ' Same position order as the single-application grids.
            dv.Sort = "PosNumeric ASC"
            Dim bs As New BindingSource()
            bs.DataSource = dv
            dgv.DataSource = bs

            '
            '  Configure the DataGridView
            '
            dgv.IgnoreSelectionChanged = False
            dgv.EditMode = DataGridViewEditMode.EditOnEnter
            dgv.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            dgv.ShowCellToolTips = True
            dgv.RowTemplate.Height = 25

            ' No cell formatting, click or edit handlers are attached here, so values appear as
            ' bound.
            AddHandler dgv.DataBindingComplete, AddressOf dgv_DataBindingComplete
        End If
    End Sub

#End Region

#Region " LoadScheduleTables "

    ''' <summary>
    ''' With boolFirstTime the five grids get their columns and bindings, the tab-change handler is
    ''' hooked up and run once so the part selection module matches the opening tab; every call then
    ''' re-applies the selected column set to each grid through LoadScheduleTable.
    ''' </summary>
    Public Sub LoadScheduleTables(boolFirstTime As Boolean)

        If boolFirstTime Then
            InitializeScheduleTable(ScheduleTableName.Water, dgvScheduleWater, DataManager.WaterSchedule)
            InitializeScheduleTable(ScheduleTableName.Steam, dgvScheduleSteam, DataManager.SteamSchedule)
            InitializeScheduleTable(ScheduleTableName.PressureIndependent, dgvSchedulePressureIndependent, DataManager.PressureIndependentSchedule)
            InitializeScheduleTable(ScheduleTableName.Retrofit, dgvScheduleRetrofit, DataManager.RetrofitSchedule)
            InitializeScheduleTable(ScheduleTableName.Sensors, dgvScheduleSensors, DataManager.SensorsSchedule)
            ' Run once by hand with Nothing arguments, which that handler never reads, to sync the
            ' host with the first selected tab.
            AddHandler tcSchedules.SelectedIndexChanged, AddressOf tcSchedules_SelectedIndexChanged
            tcSchedules_SelectedIndexChanged(Nothing, Nothing)
        End If

        '
        ' Bale out if the DataManager is not yet set - it means we don't have a project
        '
        If DataManager Is Nothing Then Exit Sub

        '  Load each Schedule Table.
        '
        LoadScheduleTable(ScheduleTableName.Water, dgvScheduleWater)
        LoadScheduleTable(ScheduleTableName.Steam, dgvScheduleSteam)
        LoadScheduleTable(ScheduleTableName.PressureIndependent, dgvSchedulePressureIndependent)
        LoadScheduleTable(ScheduleTableName.Sensors, dgvScheduleSensors)
        LoadScheduleTable(ScheduleTableName.Retrofit, dgvScheduleRetrofit)

    End Sub

    ''' <summary>
    ''' Shows only the columns listed for this table and column set, in the list's order, after the
    ''' button columns. For example, with the list Pos, Qty, Tag and grid columns Edit, Del, Copy,
    ''' Tag, Pos, Qty, Flow, the display order becomes Edit 0, Del 1, Copy 2, Pos 3, Qty 4, Tag 5,
    ''' and Flow is hidden. Layout is suspended and selection changes ignored while this happens.
    ''' </summary>
    Public Sub LoadScheduleTable(intScheduleTableName As ScheduleTableName, dgv As DalvirixDataGridView)
        '
        '  Initialize
        '
        dgv.SuspendLayout()
        dgv.IgnoreSelectionChanged = True        ' Ignore selection changes while loading

        '
        ' Select the column headers to set data paramaters
        '
        Dim intColumnSet = SelectedColumnSet
        ' The list's order is the wanted column order, and its headers carry any custom names
        ' picked in frmCustomScheduleAttributes.
        Dim chlColumnHeaders As ScheduleColumnHeaderList = DataManager.GetColumns(intScheduleTableName, intColumnSet)

        Dim intDisplayIndex As Integer = 0          ' Display index increments as we add columns

        '
        ' Assign the existing columns the selected visibility and display index
        '
        For Each dgvc As DataGridViewColumn In dgv.Columns
            '
            ' Skip the columns with no Tag (System columns - if any)
            '
            If dgvc.Tag Is Nothing Then
                dgvc.Visible = True
                dgvc.DisplayIndex = intDisplayIndex
                intDisplayIndex += 1
                Continue For
            End If

            '
            ' Compare the column with those in the Column Header List
            '
            Dim chN As ScheduleColumnHeader = dgvc.Tag
            ' Matches on ColumnId, so a grid column and a list entry are the same column even when
            ' they are different header objects.
            Dim chCheck As ScheduleColumnHeader = chlColumnHeaders.FindByColumnId(chN.ColumnId)

            If chCheck IsNot Nothing Then
                dgvc.Visible = True
                Dim intHeaderSequence = chlColumnHeaders.IndexOf(chCheck)
                ' The custom name is also copied into the column's own Tag header, so code that
                ' reads headers back from the grid, such as GetVisibleScheduleColumnHeaders for
                ' clipboard and report output, sees the same names as the screen.
                dgvc.HeaderText = chCheck.GetHeaderText()

                '
                ' Make sure the Tag has the custom name 
                '
                chN.UseCustomName = chCheck.UseCustomName
                chN.CustomName = chCheck.CustomName
            Else
                ' Columns absent from the list stay in the grid, only hidden, so switching back to
                ' a set that lists them shows them again without a rebuild.
                dgvc.Visible = False
            End If
        Next

        '
        ' Insert new headers in the appropriate order
        '
        For Each ch As ScheduleColumnHeader In chlColumnHeaders
            '
            ' Search for the matching column
            '
            Dim dgvCheck As DataGridViewColumn = Nothing
            ' Linear search for the grid column whose Tag has this header's ColumnId; list entries
            ' with no grid column are skipped and use no display index.
            For Each dgvc As DataGridViewColumn In dgv.Columns
                '
                ' Skip the columns with no Tag (System columns - if any)
                '
                If dgvc.Tag Is Nothing Then Continue For
                '
                ' Compare the column with those in the Column Header List
                '
                Dim chN As ScheduleColumnHeader = dgvc.Tag
                If chN.ColumnId = ch.ColumnId Then
                    dgvCheck = dgvc
                    Exit For
                End If

            Next

            '
            ' Hook the column into place
            '
            If dgvCheck Is Nothing Then Continue For

            ' Display indexes continue from after the button columns, so the list order becomes
            ' the on-screen order.
            dgvCheck.DisplayIndex = intDisplayIndex
            intDisplayIndex += 1

        Next ch
        ' Mono neither shifts the other columns when a DisplayIndex is set nor keeps equal indexes
        ' in order, so there each column in turn, in the order above, is moved behind the rest.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            ' The sort key puts untagged button columns first with -1, visible columns at their
            ' place in the list, and hidden columns last with Integer.MaxValue; ties keep the
            ' column collection order.
            For Each dgvc As DataGridViewColumn In (From c As DataGridViewColumn In dgv.Columns Order By If(c.Tag Is Nothing, -1, If(c.Visible, chlColumnHeaders.IndexOf(chlColumnHeaders.FindByColumnId(CType(c.Tag, ScheduleColumnHeader).ColumnId)), Integer.MaxValue)), c.Index).ToList()
                dgvc.DisplayIndex = dgv.Columns.Count
            Next
        End If

        '
        '  Turn the visual interface back on.
        '
        dgv.IgnoreSelectionChanged = False        ' No more column updates.
        ' Layout was suspended at the top; resuming and refreshing repaints once with the final
        ' column arrangement.
        dgv.ResumeLayout()                        ' Turn the visual interface back on.
        dgv.Refresh()                             ' Repaint everything.
    End Sub

#End Region

#Region " Update Schedule "
    ''' <summary>
    ''' The host calls this after a new valve and actuator have been picked for the row that was
    ''' opened with the Edit button. The row's data is rewritten with the formatting pass off, and
    ''' then only this row's link cells are reset. The currently selected grid row of the active
    ''' valve tab is taken to be that same row.
    ''' </summary>
    Public Sub UpdateCurrentValveAssemblyScheduleRow(valveRow As DataRow, actuatorRow As DataRow, appParams As ValveApplicationParameters)
        '
        ' Update the Schedule Row that we are currently looking at
        ' with the DataRows for a valve and actuator; when the ValveSizer is
        ' trying to update a model that it selected in the Part Selection Module.
        '
        IgnoreDatabinding = True
        SelectedRow.UpdateScheduleRowWithNewValveActuator(valveRow, actuatorRow, appParams)

        Dim dgv As DataGridView = Nothing
        ' Only the water, steam and pressure independent tabs are mapped, since valve assemblies
        ' live only in those schedules.
        Select Case ActiveApplicationTab
            Case ScheduleTableName.Water : dgv = Me.dgvScheduleWater
            Case ScheduleTableName.Steam : dgv = Me.dgvScheduleSteam
            Case ScheduleTableName.PressureIndependent : dgv = Me.dgvSchedulePressureIndependent
        End Select

        ' Reads the first selected row, so a row must be selected in that grid when this is
        ' called.
        Dim dgvr As DataGridViewRow = dgv.SelectedRows(0)

        '
        ' Under New Valve Selected - check for the links
        '
        If SelectedRow.HasAccessories Then
            DalvirixDataGridView.FormatLinkCell("AccessoryMfgPartNumber", dgvr, dgv)
        Else
            DalvirixDataGridView.RemoveFormatting("AccessoryMfgPartNumber", dgvr, dgv)
        End If

        If SelectedRow.HasSetupCodes Then
            DalvirixDataGridView.FormatLinkCell("SetupCode", dgvr, dgv)
        Else
            DalvirixDataGridView.RemoveFormatting("SetupCode", dgvr, dgv)
        End If

        ' Part code cells become links only when the row has a choice; with PCodeCount 3 both
        ' become links, with 1 both are reset.
        If SelectedRow.PCodeCount > 1 Then
            DalvirixDataGridView.FormatLinkCell("PCode", dgvr, dgv)
            DalvirixDataGridView.FormatLinkCell("PCodeDescription", dgvr, dgv)
        Else
            DalvirixDataGridView.RemoveFormatting("PCode", dgvr, dgv)
            DalvirixDataGridView.RemoveFormatting("PCodeDescription", dgvr, dgv)
        End If

        ' The flag is cleared before totals are recomputed so later formatting events act again.
        IgnoreDatabinding = False
        UpdatePrices()
    End Sub

    ''' <summary>
    ''' Same pattern as the valve update, for the damper actuator grid, but after the flag is
    ''' cleared the whole grid is reformatted with dgv_DataBindingComplete before the totals are
    ''' refreshed.
    ''' </summary>
    Public Sub UpdateCurrentDamperActuatorScheduleRow(actuatorRow As DataRow, parameters As DamperActuatorParameters)
        IgnoreDatabinding = True

        SelectedRow.UpdateScheduleRowWithNewDamperActuator(actuatorRow, parameters, False)
        Dim dgv As DataGridView = Me.dgvScheduleDamperActuator
        Dim dgvr As DataGridViewRow = dgvScheduleDamperActuator.SelectedRows(0)

        If SelectedRow.HasAccessories Then
            DalvirixDataGridView.FormatLinkCell("AccessoryMfgPartNumber", dgvr, dgv)
        Else
            DalvirixDataGridView.RemoveFormatting("AccessoryMfgPartNumber", dgvr, dgv)
        End If

        If SelectedRow.PCodeCount > 1 Then
            DalvirixDataGridView.FormatLinkCell("PCode", dgvr, dgv)
            DalvirixDataGridView.FormatLinkCell("PCodeDescription", dgvr, dgv)
        Else
            DalvirixDataGridView.RemoveFormatting("PCode", dgvr, dgv)
            DalvirixDataGridView.RemoveFormatting("PCodeDescription", dgvr, dgv)
        End If

        ' A full pass resets buttons, links and colours on every row, not only the edited one.
        IgnoreDatabinding = False
        '
        dgv_DataBindingComplete(dgvScheduleDamperActuator, Nothing)
        '
        UpdatePrices()
    End Sub

    ''' <summary>
    ''' Writes a reconfigured piping package into the selected row and reformats the piping grid; no
    ''' link cells are set here and the totals are not recomputed.
    ''' </summary>
    Public Sub UpdateCurrentPipingPackageScheduleRow(parameters As PipingPackageParameters, componentsTable As Hashtable)
        IgnoreDatabinding = True

        SelectedRow.UpdateScheduleRowWithNewPipingPackage(parameters, componentsTable)
        Dim dgv As DataGridView = Me.dgvSchedulePiping
        Dim dgvr As DataGridViewRow = dgvSchedulePiping.SelectedRows(0)

        IgnoreDatabinding = False
        '
        dgv_DataBindingComplete(dgvSchedulePiping, Nothing)
    End Sub

    ''' <summary>
    ''' Same sequence as the damper update, for the retrofit grid and its selected row.
    ''' </summary>
    Public Sub UpdateCurrentRetrofitScheduleRow(damperActuatorRetrofitRow As DataRow, parameters As RetrofitParameters)
        IgnoreDatabinding = True

        SelectedRow.UpdateScheduleRowWithNewRetrofitActuator(damperActuatorRetrofitRow, parameters)
        Dim dgv As DataGridView = Me.dgvScheduleRetrofit
        Dim dgvr As DataGridViewRow = dgvScheduleRetrofit.SelectedRows(0)

        If SelectedRow.HasAccessories Then
            DalvirixDataGridView.FormatLinkCell("AccessoryMfgPartNumber", dgvr, dgv)
        Else
            DalvirixDataGridView.RemoveFormatting("AccessoryMfgPartNumber", dgvr, dgv)
        End If

        If SelectedRow.PCodeCount > 1 Then
            DalvirixDataGridView.FormatLinkCell("PCode", dgvr, dgv)
            DalvirixDataGridView.FormatLinkCell("PCodeDescription", dgvr, dgv)
        Else
            DalvirixDataGridView.RemoveFormatting("PCode", dgvr, dgv)
            DalvirixDataGridView.RemoveFormatting("PCodeDescription", dgvr, dgv)
        End If

        IgnoreDatabinding = False
        '
        dgv_DataBindingComplete(dgvScheduleRetrofit, Nothing)
        '
        UpdatePrices()
    End Sub

#End Region

#Region " Add Part to Schedule "
    ''' <summary>
    ''' Selecting the damper actuator tab afterwards raises tcSchedules_SelectedIndexChanged, which
    ''' refreshes the application totals.
    ''' </summary>
    Public Sub AddDamperActuatorToSchedule(selectedRow As DataRow, parameters As DamperActuatorParameters, boolAddZgBracket As Boolean)
        '
        '  Add a damper actuator to the data manager and display the Damper Actuator Schedule table
        '
        DataManager.AddDamperActuatorPart(selectedRow, parameters, boolAddZgBracket)
        tcSchedules.SelectedTab = tpDamperActuator
    End Sub

    ''' <summary>
    ''' The piping tab is selected after the package is added so the new row is in view.
    ''' </summary>
    Public Sub AddPipingPackageToSchedule(parameters As PipingPackageParameters, componentsData As Hashtable)
        '
        '  Add piping package to the data manager and display the Piping Schedule table
        '
        DataManager.AddPipingPackage(parameters, componentsData)
        tcSchedules.SelectedTab = tpPiping
    End Sub

    ''' <summary>
    ''' Adds a valve and actuator pair to the schedule picked by intScheduleTableName, shows that
    ''' tab, and returns the new row from the data manager. With Unknown the user is told to pick a
    ''' medium and Nothing is returned without adding anything.
    ''' </summary>
    Public Function AddValveAssemblyToSchedule(valveRow As DataRow, actuatorRow As DataRow, appParams As ValveApplicationParameters, intScheduleTableName As ScheduleTableName) As ScheduleRow
        ' Unchecking the merge box first puts the separate valve tabs back through
        ' chkMergeSchedules_CheckedChanged, when it was checked, so the tab selected below is in
        ' the tab control.
        chkMergeSchedules.Checked = False

        '
        '  Make sure there is a water/steam/pressure independent Schedule to write to.
        '
        If intScheduleTableName = ScheduleTableName.Unknown Then
            ' No row is added in this branch, so callers must check for Nothing.
            DalvirixMessageBox.ShowMessage("Please select a Medium in the Application Parameters section.")
            Return Nothing
        Else
            Select Case intScheduleTableName
                Case ScheduleTableName.Water : tcSchedules.SelectedTab = tpWater
                Case ScheduleTableName.Steam : tcSchedules.SelectedTab = tpSteam
                Case ScheduleTableName.PressureIndependent : tcSchedules.SelectedTab = tpPressureIndependent
            End Select
        End If

        '
        '  Add the valve and the selected actuator to the schedule.
        '
        Return DataManager.AddValveAssemblyPart(valveRow, actuatorRow, appParams, intScheduleTableName)
    End Function

    ''' <summary>
    ''' Takes any water assembly selector (V1 or V3) with the chosen valve row and schedule.
    ''' </summary>
    Public Function AddLaValveAssemblyToSchedule(waterAssemblyPartSelector As Object, drLAV As DataRow, intScheduleTableName As ScheduleTableName) As ScheduleRow

        ' waterAssemblyPartSelector is typed Object, so GetApplicationParameters and
        ' ApplicationMode are bound late and any selector type that has those members works here.
        Dim sr As ScheduleRow = DataManager.AddLaValveAssemblyPart(drLAV, waterAssemblyPartSelector.GetApplicationParameters(), waterAssemblyPartSelector, intScheduleTableName)

        ' The tab shown follows the selector's ApplicationMode, not intScheduleTableName, so the
        ' two are expected to agree.
        Select Case waterAssemblyPartSelector.ApplicationMode
            Case ValveApplicationMode.Water : tcSchedules.SelectedTab = tpWater
            Case ValveApplicationMode.Steam : tcSchedules.SelectedTab = tpSteam
            Case ValveApplicationMode.PressureIndependent : tcSchedules.SelectedTab = tpPressureIndependent
        End Select

        Return sr
    End Function

    ''' <summary>
    ''' Adds an actuator assembly chosen by an assembly selector and shows the tab that matches the
    ''' selector's ApplicationMode; the new row comes back from the data manager.
    ''' </summary>
    Public Function AddLaActuatorAssemblyToSchedule(waterAssemblyPartSelector As Object, drLAC As DataRow, intScheduleTableName As ScheduleTableName) As ScheduleRow

        Dim sr As ScheduleRow = DataManager.AddLaActuatorAssemblyPart(drLAC, waterAssemblyPartSelector, intScheduleTableName)

        Select Case waterAssemblyPartSelector.ApplicationMode
            Case ValveApplicationMode.Water : tcSchedules.SelectedTab = tpWater
            Case ValveApplicationMode.Steam : tcSchedules.SelectedTab = tpSteam
            Case ValveApplicationMode.PressureIndependent : tcSchedules.SelectedTab = tpPressureIndependent
        End Select

        '
        '  Return the assembly row.
        '
        Return sr
    End Function

    ''' <summary>
    ''' Adds a sensor row with the hourglass cursor shown on the main form; any error text comes
    ''' back through strError, and intRow is passed on to the data manager as given. This does not
    ''' switch tabs or recompute totals.
    ''' </summary>
    Public Function AddSensorToSchedule(selectedRow As System.Data.DataRow, ByRef strError As String, Optional ByVal intRow As Integer = 0) As ScheduleRow
        '
        ' Add the sensor part number to the schedule
        '
        SwForm.HourglassOn(DalvirixGlobals.Current.MainForm)
        Dim sr As ScheduleRow = DataManager.AddSensorRow(selectedRow, strError, intRow)
        SwForm.HourglassOff(DalvirixGlobals.Current.MainForm, False)
        Return sr
    End Function

    ''' <summary>
    ''' Same pattern as AddSensorToSchedule for a retrofit part that is paired with a competitor's
    ''' part row.
    ''' </summary>
    Public Function AddRetrofitToSchedule(drSelected As DataRow, drCompetitor As DataRow, ByRef strError As String, Optional ByVal intRow As Integer = 0) As ScheduleRow
        '
        ' Add the retrofit part to the schedule
        '
        SwForm.HourglassOn(DalvirixGlobals.Current.MainForm)
        Dim sr As ScheduleRow = DataManager.AddRetrofitPart(drSelected, drCompetitor, strError, intRow)
        SwForm.HourglassOff(DalvirixGlobals.Current.MainForm, False)
        Return sr
    End Function

    ''' <summary>
    ''' Adds a replacement actuator for an existing valve (with its linkage as a required
    ''' accessory), or with boolLinkageOnly the linkage alone, and shows the Retrofit schedule.
    ''' </summary>
    Public Sub AddValveRetrofitToSchedule(selectedRow As DataRow, parameters As RetrofitParameters, boolLinkageOnly As Boolean)
        ' Adds the part, shows the retrofit tab and refreshes the totals so they include the new
        ' row.
        DataManager.AddRetrofitActuatorPart(selectedRow, RetrofitStyle.ValveRetrofit, parameters, boolLinkageOnly)
        tcSchedules.SelectedTab = tpRetrofit
        UpdatePrices()
    End Sub

    ''' <summary>
    ''' Damper retrofit counterpart of AddValveRetrofitToSchedule; a damper retrofit never adds the
    ''' linkage alone.
    ''' </summary>
    Public Sub AddDamperRetrofitToSchedule(selectedRow As DataRow, parameters As RetrofitParameters)
        DataManager.AddRetrofitActuatorPart(selectedRow, RetrofitStyle.DamperRetrofit, parameters, False)
        tcSchedules.SelectedTab = tpRetrofit
        UpdatePrices()
    End Sub

    ''' <summary>
    ''' Adds a loose part, shows the quick quote tab and refreshes totals; any error text comes back
    ''' through strError.
    ''' </summary>
    Public Function AddQuickQuoteToSchedule(selectedRow As DataRow, ByRef strError As String, Optional ByVal intRow As Integer = 0) As ScheduleRow
        Dim sr As ScheduleRow = DataManager.AddQuickQuotePart(selectedRow, strError, intRow)
        tcSchedules.SelectedTab = tpQuickQuote
        UpdatePrices()
        Return sr
    End Function

    ''' <summary>
    ''' Puts another catalogue part into the quick quote line being edited; its position and
    ''' quantity stay.
    ''' </summary>
    Public Sub UpdateQuickQuote(selectedRow As DataRow, sRow As ScheduleRow)
        ' Does nothing when either the catalogue row or the schedule row is missing.
        If selectedRow Is Nothing OrElse sRow Is Nothing Then Exit Sub
        sRow.InitializeQuickQuote(selectedRow, True)
        UpdatePrices()
    End Sub

#End Region

#Region " Update Prices "
    Public Sub UpdateTotalPrices()

    End Sub

    ''' <summary>
    ''' Fills the application boxes for the active tab. On a tab that maps to Unknown, such as
    ''' Combined, the line-item count is the sum of the water, steam and pressure independent
    ''' schedules. The total always comes from GetApplicationTotal for the active tab and uses the
    ''' "$0.00" custom format, so 1234.5 shows as "$1234.50", with no digit grouping.
    ''' </summary>
    Public Sub UpdateApplicationPrice()
        Dim strError As String = String.Empty
        '
        '  If active Application Tab not set then get totals across all visible tables
        '
        If ActiveApplicationTab = ScheduleTableName.Unknown Then
            ' With no application tab active, for example 4 water, 2 steam and 0 pressure
            ' independent line items give 6.
            Dim intLi As Integer = 0
            intLi = DataManager.GetLineItemTotal(ScheduleTableName.Water)
            intLi += DataManager.GetLineItemTotal(ScheduleTableName.Steam)
            intLi += DataManager.GetLineItemTotal(ScheduleTableName.PressureIndependent)
            txtApplicationLineItemTotal.Text = intLi.ToString
        Else
            txtApplicationLineItemTotal.Text = DataManager.GetLineItemTotal(ActiveApplicationTab).ToString
        End If

        '
        '  Set Active Application Totals Box
        '
        txtApplicationTotal.Text = DataManager.GetApplicationTotal(ActiveApplicationTab).ToString("$0.00")


    End Sub

    ''' <summary>
    ''' The single entry point the rest of the control uses after any change that can affect the
    ''' totals.
    ''' </summary>
    Public Sub UpdatePrices()
        '
        ' Set up the Prices
        '
        Call UpdateTotalPrices()
        UpdateApplicationPrice()
    End Sub
#End Region

#Region " Data Grid Values Changed "
    ''' <summary>
    ''' Any change of selected row drops an edit in progress in the host, so SelectedRow cannot be
    ''' updated by a part selection started on another row.
    ''' </summary>
    Public Sub dgv_SelectionChanged(sender As Object, e As EventArgs)
        '
        ' Cancel editing of the current schedule row
        '
        ValveSizer.CancelEditScheduleRow()
    End Sub

    Public Sub dgv_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs)
    End Sub

    ''' <summary>
    ''' Full formatting pass over every row of a grid, driven by the ScheduleRow built from each
    ''' bound DataRow. Other methods also call it directly after bulk changes, because their Ignore
    ''' flag suppressed the per-event passes. The grid must have Edit, Del, Qty and Pos columns,
    ''' since those cells are looked up by name without a check.
    ''' </summary>
    Public Sub dgv_DataBindingComplete(sender As Object, e As EventArgs)
        '
        '  Walk through the rows on the DataGridView and format and/or hide rows based on the attributes of
        '  the ScheduleRow associated with each row of the DataGridView.
        '
        If mvarIgnoreDatabinding Then Return

        Dim dgv As DataGridView = sender
        dgv.CurrentCell = Nothing        ' So the current cell is 'not visible'
        dgv.SuspendLayout()
        '
        '  Walk through and hide/show as appropriate.
        '
        For Each dgvr As DataGridViewRow In dgv.Rows
            ' Each grid row is expected to be bound to a DataRowView, which holds for the
            ' BindingSource-over-DataView binding set in InitializeScheduleTable.
            Dim drv As DataRowView = dgvr.DataBoundItem
            Dim sr As New ScheduleRow(drv.Row)

            Dim btnEdit As DataGridViewImageButtonCell = dgvr.Cells.Item("Edit")
            ' Accessory rows lose their Edit button because only whole assemblies can be redone in
            ' the part selection pages.
            btnEdit.DisplayButton = Not sr.IsAccessory 'Hide the edit button if row is an accessory

            Dim btnDel As DataGridViewImageButtonCell = dgvr.Cells.Item("Del")
            ' Required accessories belong to their assembly and lose the Delete button;
            ' dgcButtonClick also refuses them.
            btnDel.DisplayButton = Not sr.RequiredAccessory 'Hide the delete button if row was chosen as a required accessory

            '
            ' Links for Accessories, Setup Codes, Piping Package, Pcode, Tag
            '
            If sr.HasAccessories Then
                DalvirixDataGridView.FormatLinkCell("AccessoryMfgPartNumber", dgvr, dgv)
            Else
                DalvirixDataGridView.RemoveFormatting("AccessoryMfgPartNumber", dgvr, dgv)
            End If

            If sr.HasSetupCodes Then
                DalvirixDataGridView.FormatLinkCell("SetupCode", dgvr, dgv)
            Else
                DalvirixDataGridView.RemoveFormatting("SetupCode", dgvr, dgv)
            End If

            If sr.HasPipingPackage Then
                DalvirixDataGridView.FormatLinkCell("PipingPackage", dgvr, dgv)
            Else
                DalvirixDataGridView.RemoveFormatting("PipingPackage", dgvr, dgv)
            End If

            ' Part code and its description turn into links only when more than one part code is
            ' available, matching the check in dgv_CellClick that opens the picker.
            If sr.PCodeCount > 1 Then
                DalvirixDataGridView.FormatLinkCell("PCode", dgvr, dgv)
                DalvirixDataGridView.FormatLinkCell("PCodeDescription", dgvr, dgv)
            Else
                DalvirixDataGridView.RemoveFormatting("PCode", dgvr, dgv)
                DalvirixDataGridView.RemoveFormatting("PCodeDescription", dgvr, dgv)
            End If

            ' Tags become an "Add tags" or "Edit tags" link once an assembly has a quantity above
            ' 1; for example, Qty 4 shows the link and Qty 1 leaves plain editable text.
            If (sr.Qty > 1) AndAlso (Not sr.IsAccessory) Then
                DalvirixDataGridView.FormatLinkCell("Tag", dgvr, dgv)
            Else
                DalvirixDataGridView.RemoveFormatting("Tag", dgvr, dgv)
            End If

            ' Damper actuator and retrofit rows link to the actuator datasheet; every other
            ' schedule links to the assembly datasheet. Accessory rows have the link removed and
            ' are always shown.
            If Not sr.IsAccessory Then
                If sr.ScheduleName = ScheduleTableName.DamperActuator OrElse sr.ScheduleName = ScheduleTableName.Retrofit Then
                    DalvirixDataGridView.FormatLinkCell("ActuatorDatasheet", dgvr, dgv)
                Else
                    DalvirixDataGridView.FormatLinkCell("AssemblyDatasheet", dgvr, dgv)
                End If
            Else
                If sr.ScheduleName = ScheduleTableName.DamperActuator OrElse sr.ScheduleName = ScheduleTableName.Retrofit Then
                    DalvirixDataGridView.RemoveFormatting("ActuatorDatasheet", dgvr, dgv)
                Else
                    DalvirixDataGridView.RemoveFormatting("AssemblyDatasheet", dgvr, dgv)
                End If

                '
                ' Show the accessory row
                '
                dgvr.Visible = True
            End If

            '
            ' Don't allow editing the Tags for rows that are accessories
            '
            If dgv.Columns.Contains("Tag") Then
                ' Accessory tags are read-only and greyed out; assemblies stay green, and
                ' UpdateTagQtyColors may later turn them red when tags and quantity disagree.
                dgvr.Cells.Item("Tag").ReadOnly = sr.IsAccessory  ' If accessory, don't allow tags modification
                dgvr.Cells.Item("Tag").Style.BackColor = If(sr.IsAccessory, SystemColors.ControlLightLight, Color.LightGreen)
            End If
            ' DisableEditQty comes from the row and is applied on every pass, so the lock on Qty
            ' follows the data rather than one-off settings.
            dgvr.Cells.Item("Qty").ReadOnly = sr.DisableEditQty          ' No editing the Qty on Accessories or ZG-Brackets Required Items
            dgvr.Cells.Item("Qty").Style.BackColor = If(sr.DisableEditQty, SystemColors.ControlLightLight, Color.LightGreen)
            dgvr.Cells.Item("Pos").ReadOnly = sr.IsAccessory  ' If accessory, don't allow change position
            dgvr.Cells.Item("Pos").Style.BackColor = If(sr.IsAccessory, SystemColors.ControlLightLight, Color.LightGreen)
        Next

        dgv.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Unwraps the BindingSource over DataView binding set in InitializeScheduleTable; a grid bound
    ''' any other way makes this cast fail.
    ''' </summary>
    Protected Function GetDgvDataView(dgv As DataGridView) As DataView
        Dim bs As BindingSource = dgv.DataSource
        Return CType(bs.DataSource, DataView)
    End Function
    ''' <summary>
    ''' Turns the stored values into display text at paint time: zeros are shown blank, and
    ''' measurements are converted to the user's display units with a unit suffix. The conversion
    ''' and unit labels come from the current global unit settings, so changing units needs only a
    ''' repaint, as ConfigureUnits does. Columns without special handling fall back to the format
    ''' set on the column.
    ''' </summary>
    Public Sub dgv_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
        ' Header cells have a row index of -1 and have no bound row.
        If e.RowIndex < 0 Then Exit Sub
        If mvarIgnoreDatabinding Then Return

        Dim boolFormattingApplied As Boolean = False
        Dim dgv As DataGridView = sender
        Dim drv As DataRowView = CType(dgv.Rows(e.RowIndex).DataBoundItem, DataRowView)
        Dim dr As DataRow = drv.Row
        Dim sr As New ScheduleRow(dr)
        Dim strColumnDataPropertyName As String = dgv.Columns(e.ColumnIndex).DataPropertyName
        Debug.Print(strColumnDataPropertyName)

        '
        '  Build up the cell string as determined by the specified format of the column.
        '
        If e.Value Is Nothing OrElse e.Value.Equals(DBNull.Value) Then Return
        ' Accessory rows skip every per-column rule and only get the column's default format
        ' below.
        If Not sr.IsAccessory Then

            Select Case strColumnDataPropertyName
                ' A zero is shown as blank; other values are converted to the display pressure
                ' unit and given its suffix.
                Case "DifferentialPressure", "DifferentialPressureS2", "InletPressure", "OutletPressure"

                    If CType(e.Value, Double) = 0 Then
                        e.Value = ""
                    Else
                        Dim strFmt As String = "F1"
                        ' Bar values in the EU get three decimals instead of one; for example, a
                        ' converted 0.1234 shows as 0.123 with F3 and 0.1 with F1.
                        If DalvirixGlobals.Current.Region = DalvirixRegion.EU AndAlso DalvirixGlobals.Current.Units.Pressure.DisplayUnit = PressureUnits.Units.bar Then
                            strFmt = "F3"
                        End If

                        e.Value = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDouble.Parse(e.Value.ToString, 0, False)).ToString(strFmt) & " " & DalvirixGlobals.Current.PressureUnitsText
                        boolFormattingApplied = True
                    End If

                Case "ActualDifferentialPressure", "ActualDifferentialPressure60", "RetrofitValveCloseOff", "MinDpv", "MaxDpv", "MinDpv2"

                    If CType(e.Value, Double) = 0 Then
                        e.Value = ""
                    Else
                        Dim strFmt As String = "F1"
                        If DalvirixGlobals.Current.Region = DalvirixRegion.EU AndAlso DalvirixGlobals.Current.Units.Pressure.DisplayUnit = PressureUnits.Units.bar Then
                            strFmt = "F3"
                        End If
                        e.Value = DalvirixGlobals.Current.Units.ConvertPressureForDisplay(SwDouble.Parse(e.Value.ToString, 0, False)).ToString(strFmt) & " " & DalvirixGlobals.Current.PressureUnitsText
                        boolFormattingApplied = True
                    End If
                ' Flow units depend on the medium, which is taken from the name of the bound table
                ' rather than from the row.
                Case "Flow", "FlowS2"
                    Dim dv As DataView = GetDgvDataView(dgv)

                    If CType(e.Value, Double) = 0 Then
                        e.Value = ""
                    Else
                        ' "Water" and "Steam" choose their modes; any other table name is
                        ' converted as pressure independent flow.
                        Select Case dv.Table.TableName
                            Case "Water"
                                e.Value = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDouble.Parse(e.Value.ToString, 0, False), ValveApplicationMode.Water).ToString("F2") & " " & DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)
                            Case "Steam"
                                e.Value = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDouble.Parse(e.Value.ToString, 0, False), ValveApplicationMode.Steam).ToString("F2") & " " & DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Steam)
                            Case Else
                                e.Value = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDouble.Parse(e.Value.ToString, 0, False), ValveApplicationMode.PressureIndependent).ToString("F2") & " " & DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.PressureIndependent)
                        End Select
                    End If
                    boolFormattingApplied = True

                ' The conversion depends on the valve's ValveBodyStyle code; zeros are not blanked
                ' in this column, and codes not listed leave the value to the column format below.
                Case "ValveFlow"

                    ' VVF 11: special handling of KVS values
                    ' VVF 17, 18, 20: special handling of VNom_Piqcv values
                    Select Case CInt(sr.ValveRow("ValveBodyStyle"))
                        ' Codes 11, 18, 1 and 15 all convert the cell value from unit code 3 to
                        ' the water flow display unit, with two decimals and the flow suffix for
                        ' the host's current application mode.
                        Case 11
                            e.Value = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(SwDouble.Parse(e.Value.ToString, 0, False), 3, DalvirixGlobals.Current.Units.FlowWater.DisplayUnit).ToString("F2") & " " & DalvirixGlobals.Current.FlowUnitsText(ValveSizer.WaterAssemblyPartSelector.ApplicationMode)
                            boolFormattingApplied = True
                        ' For codes 17 and 20 the shown value comes from the valve row's
                        ' ValveVNomPiqcv, converted from unit code 4; the cell's own value is not
                        ' used.
                        Case 17, 20
                            Dim dblVNom As Double = sr.ValveRow("ValveVNomPiqcv")

                            e.Value = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(dblVNom, 4, DalvirixGlobals.Current.Units.FlowWater.DisplayUnit).ToString("F2") & " " & DalvirixGlobals.Current.FlowUnitsText(ValveSizer.WaterAssemblyPartSelector.ApplicationMode)
                            boolFormattingApplied = True
                        Case 18
                            e.Value = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(SwDouble.Parse(e.Value.ToString, 0, False), 3, DalvirixGlobals.Current.Units.FlowWater.DisplayUnit).ToString("F2") & " " & DalvirixGlobals.Current.FlowUnitsText(ValveSizer.WaterAssemblyPartSelector.ApplicationMode)
                            boolFormattingApplied = True
                        Case 1                          ' Treat these as cv
                            e.Value = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(SwDouble.Parse(e.Value.ToString, 0, False), 3, DalvirixGlobals.Current.Units.FlowWater.DisplayUnit).ToString("F2") & " " & DalvirixGlobals.Current.FlowUnitsText(ValveSizer.WaterAssemblyPartSelector.ApplicationMode)
                            boolFormattingApplied = True
                        Case 15                         ' Treat these as cv
                            e.Value = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(SwDouble.Parse(e.Value.ToString, 0, False), 3, DalvirixGlobals.Current.Units.FlowWater.DisplayUnit).ToString("F2") & " " & DalvirixGlobals.Current.FlowUnitsText(ValveSizer.WaterAssemblyPartSelector.ApplicationMode)
                            boolFormattingApplied = True
                        ' Codes 16 and 19 are left untouched here, the same as any code not
                        ' listed.
                        Case 16, 19                 ' Nothing
                        Case Else
                            ' Nothing
                    End Select

                Case "RequiredFlow", "RequiredFlowS2"
                    If CType(e.Value, Double) = 0 Then
                        e.Value = ""
                    Else
                        e.Value = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDouble.Parse(e.Value.ToString, 0, False), ValveApplicationMode.PressureIndependent).ToString("F2") & " " & DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.PressureIndependent)
                        boolFormattingApplied = True
                    End If
                Case "PipingFlowRate"
                    If CType(e.Value, Double) = 0 Then
                        e.Value = ""
                    Else
                        e.Value = DalvirixGlobals.Current.Units.ConvertFlowForDisplay(SwDouble.Parse(e.Value.ToString, 0, False), ValveApplicationMode.Water).ToString("F2") & " " & DalvirixGlobals.Current.FlowUnitsText(ValveApplicationMode.Water)
                        boolFormattingApplied = True
                    End If
                ' Rated and required flow coefficients are not unit-converted; the parsed number
                ' gets two decimals and the translated m3/h label.
                Case "ValveCvRating", "ValveCvRating60", "RequiredCvKvs", "RequiredCvKvsS2"
                    If CType(e.Value, Double) = 0 Then
                        e.Value = ""
                    Else
                        e.Value = SwDouble.Parse(e.Value.ToString, 0, False).ToString("F2") & " " & DalvirixTextTranslations.GetText("lblFlowUnitsM3h", "")
                        boolFormattingApplied = True
                    End If
                ' The text comes from uctWaterAssemblyPartSelectionV3.FormatActuatorTorque; an
                ' empty result leaves the value to the column format.
                Case "ActuatorTorqueForce"
                    Dim dr1 As DataRow = SwDataGridView.GetDataRow(dgv, e.RowIndex)
                    Dim retval As String = uctWaterAssemblyPartSelectionV3.FormatActuatorTorque(dr1)
                    If retval <> String.Empty Then e.Value = retval : boolFormattingApplied = True
                Case "Torque", "ActuatorTorque"
                    If CType(e.Value, Double) = 0 Then
                        e.Value = ""
                    Else
                        ' Rows whose actuator has ActuatorDamperPreselect 4 are shown in force
                        ' units; all other rows in torque units.
                        If SwDataRow.GetIntegerValue(sr.ActuatorRow, "ActuatorDamperPreselect", 0, 0) = 4 Then
                            e.Value = DalvirixGlobals.Current.Units.ConvertForceForDisplay(SwDouble.Parse(e.Value.ToString, 0, False)).ToString("F1") & " " & DalvirixGlobals.Current.Units.Force.GetDisplayUnits
                        Else
                            e.Value = DalvirixGlobals.Current.Units.ConvertTorqueForDisplay(SwDouble.Parse(e.Value.ToString, 0, False)).ToString("F1") & " " & DalvirixGlobals.Current.Units.Torque.GetDisplayUnits
                        End If
                        boolFormattingApplied = True
                    End If
                ' With more than one unit the Tag cell shows a prompt instead of the tags, "Add
                ' tags..." when none are set and "Edit tags..." otherwise. Clicking it opens
                ' frmEditTags. With one unit the raw tag text is left as bound and
                ' FormattingApplied is not set.
                Case "Tag"
                    If sr.Qty > 1 Then
                        If e.Value.ToString.Trim = String.Empty Then
                            e.Value = DalvirixTextTranslations.GetText("lblAddTags", "") & "..."
                        Else
                            e.Value = DalvirixTextTranslations.GetText("lblEditTags", "") & "..."
                        End If
                        boolFormattingApplied = True
                    Else
                        '
                        '  Leave the value if there is no more than one tag
                        '
                        Exit Sub
                    End If
                ' Empty strings are left alone; any other size is converted and given the size
                ' unit name.
                Case "Height", "Width", "Diameter"
                    If Not e.Value.ToString = String.Empty Then
                        e.Value = DalvirixGlobals.Current.Units.ConvertSizeForDisplay(SwDouble.Parse(e.Value.ToString, 0, False)).ToString("F1") & " " & DalvirixGlobals.Current.Units.Size.DisplayUnit.ToString
                        boolFormattingApplied = True
                    End If
                'Actuator Sizing
                Case "ActuatorDamperArea"
                    If CType(e.Value, Double) = 0 Then
                        e.Value = ""
                    Else
                        e.Value = DalvirixGlobals.Current.Units.ConvertAreaForDisplay(SwDouble.Parse(e.Value.ToString, 0, False)).ToString("F2") & " " & DalvirixGlobals.Current.Units.Area.GetDisplayUnits
                        boolFormattingApplied = True
                    End If
                Case "FPM"
                    If CType(e.Value, Double) = 0 Then
                        e.Value = ""
                    Else
                        e.Value = DalvirixGlobals.Current.Units.ConvertVelocityAirForDisplay(SwDouble.Parse(e.Value.ToString, 0, False)).ToString("F2") & " " & DalvirixGlobals.Current.Units.VelocityAir.GetDisplayUnits
                        boolFormattingApplied = True
                    End If
                Case "CFM"
                    If CType(e.Value, Double) = 0 Then
                        e.Value = ""
                    Else
                        e.Value = DalvirixGlobals.Current.Units.ConvertFlowAirForDisplay(SwDouble.Parse(e.Value.ToString, 0, False)).ToString("F2") & " " & DalvirixGlobals.Current.Units.FlowAir.GetDisplayUnits
                        boolFormattingApplied = True
                    End If
                ' DeltaTemp and Power are blanked at zero but not flagged as formatted, so
                ' non-zero values and the blank text still go through the column format below.
                Case "DeltaTemp"
                    If CType(e.Value, Double) = 0 Then e.Value = ""
                Case "Power"
                    If CType(e.Value, Double) = 0 Then e.Value = ""
                Case "AssemblyDatasheet"
                    'NO LAYOUT NECESSARY
                Case Else

            End Select

        End If

        ' Values without special handling, including every accessory cell, use the column's
        ' DefaultCellStyle.Format. Cells with no format keep their value untouched.
        If Not boolFormattingApplied Then
            If e.Value Is Nothing OrElse e.Value.Equals(DBNull.Value) Then Return
            '
            '  Check for a format in the column header
            '
            Dim strFormat As String = dgv.Columns(e.ColumnIndex).DefaultCellStyle.Format

            If strFormat = String.Empty Then Return
            ' The currency format is swapped for a fixed dollar pattern, so 12.5 shows as "$12.50"
            ' whatever the current culture.
            If strFormat = "C2" Then strFormat = "$0.00"

            Dim dblV As Double = SwDouble.Parse(e.Value.ToString, 0, False)
            e.Value = dblV.ToString(strFormat)
        End If

        ' Marks the value as final so the grid does not apply its own format on top.
        e.FormattingApplied = True
    End Sub

    ''' <summary>
    ''' Sorting is offered only on the Pos column, and it toggles the shared DataView's PosNumeric
    ''' sort. The first click, with no glyph yet, lands in the Else branch and keeps ascending
    ''' order; the next click switches to descending.
    ''' </summary>
    Public Sub dgv_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        Dim dgv As DataGridView = sender
        Dim dgvc As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
        If Not dgvc.Name = "Pos" Then Exit Sub
        Dim dv As DataView = GetDgvDataView(dgv)

        If dgvc.HeaderCell.SortGlyphDirection = SortOrder.Ascending Then
            dv.Sort = "PosNumeric DESC"
            dgvc.HeaderCell.SortGlyphDirection = SortOrder.Descending
        Else
            dv.Sort = "PosNumeric ASC"
            dgvc.HeaderCell.SortGlyphDirection = SortOrder.Ascending
        End If
    End Sub

    ''' <summary>
    ''' Right-clicking a data cell opens a menu to copy the cell, the whole row or the whole table;
    ''' all three items share one click handler and are told apart by their Tag.
    ''' </summary>
    Public Sub dgv_MouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        '
        ' Routine to add item to the Clipboard
        '
        If e.Button = System.Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            Dim dgv As DataGridView = sender
            Dim ctxMenu As New ContextMenu()
            ' The clicked column and row are stored on the menu itself, and
            ' GetLocationFromMenuItem reads them back from the item's parent.
            ctxMenu.Tag = New System.Drawing.Point(e.ColumnIndex, e.RowIndex)

            '
            ' Put in a link to copy the cell contents if it is not a button type cell
            '
            If Not TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewImageButtonColumn Then
                Dim ctxMenuItem As New MenuItem("Copy", AddressOf ctxMenu_Click_CopyPartNumber)
                ctxMenuItem.Tag = "Cell"
                ctxMenu.MenuItems.Add(ctxMenuItem)
            End If

            Dim ctxMenuItemE As New MenuItem("Copy Entire Row", AddressOf ctxMenu_Click_CopyPartNumber)
            ctxMenuItemE.Tag = "Row"
            ctxMenu.MenuItems.Add(ctxMenuItemE)

            Dim ctxMenuItemET As New MenuItem("Copy Entire Table", AddressOf ctxMenu_Click_CopyPartNumber)
            ctxMenuItemET.Tag = "Table"
            ctxMenu.MenuItems.Add(ctxMenuItemET)

            ' The event's X and Y are relative to the clicked cell, so the cell's rectangle is
            ' added to place the menu at the pointer within the grid.
            Dim rectCell As Rectangle = dgv.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)

            ctxMenu.Show(sender, New Point(e.X + rectCell.X, e.Y + rectCell.Y))

        End If
    End Sub


    ''' <summary>
    ''' Returns the column and row stored in the parent menu's Tag, or point 0,0 when no Tag was
    ''' stored.
    ''' </summary>
    Protected Function GetLocationFromMenuItem(item As MenuItem) As Point
        Dim p = item.Parent.Tag
        If p Is Nothing Then
            Return New Point()
        Else
            Return CType(p, Point)
        End If
    End Function

    ''' <summary>
    ''' Gets its grid from the menu's SourceControl, set when the menu was shown over the grid. Cell
    ''' copies the raw bound value, not the formatted text. Row hands off to CopyRowToClipboard,
    ''' which writes the clipboard itself. Table copies the active tab's schedule as a tab-separated
    ''' report.
    ''' </summary>
    Protected Sub ctxMenu_Click_CopyPartNumber(sender As Object, e As EventArgs)
        Dim mi As MenuItem = sender
        Dim location = GetLocationFromMenuItem(mi)
        Dim ctxMenu As ContextMenu = mi.Parent
        Dim dgv As DataGridView = ctxMenu.SourceControl
        Dim strClipboardText = String.Empty
        Select Case mi.Tag.ToString
            Case "Cell"
                Dim cell = dgv.Rows(location.Y).Cells(location.X)
                If (cell IsNot Nothing) AndAlso (cell.Value IsNot Nothing) Then
                    strClipboardText = cell.Value.ToString
                End If
            ' strClipboardText stays empty on this path, so the clipboard write at the end is
            ' skipped and not done twice.
            Case "Row"
                Dim r As DataRow = CType(dgv.Rows(location.Y).DataBoundItem, DataRowView).Row
                Call CopyRowToClipboard(r)
            ' ScheduleColumnSets.None and a tab separator produce text that pastes into separate
            ' spreadsheet cells.
            Case "Table"
                Dim project As New DalvirixProject(ValveSizer, DataManager)
                strClipboardText = project.GenerateCsvReportSchedule(ActiveApplicationTab, ScheduleColumnSets.None, ControlChars.Tab)
        End Select

        If Not strClipboardText = String.Empty Then
            ' Clipboard failures are swallowed so a busy clipboard does not interrupt the user.
            Try
                Clipboard.SetText(strClipboardText)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies one schedule row as tab-separated text. Its columns are the visible grid columns of
    ''' the active tab in display order, less the accessory part number, and the translated table
    ''' name is passed as the title.
    ''' </summary>
    Protected Sub CopyRowToClipboard(dr As DataRow)
        Dim project As New DalvirixProject(ValveSizer, DataManager)
        Dim chl As ScheduleColumnHeaderList = GetVisibleScheduleColumnHeaders(ActiveApplicationTab)
        chl.RemoveByDataPropertyName("AccessoryMfgPartNumber")
        Dim strClipboardText = project.GenerateCsvReportScheduleRow(dr, chl, DalvirixTextTranslations.GetText("ScheduleTableName." & ActiveApplicationTab.ToString, ""), ControlChars.Tab, 0)

        ' Double quotes are stripped from the whole line so the pasted cells show plain text.
        strClipboardText = strClipboardText.Replace(Chr(34), "")

        Clipboard.SetText(strClipboardText)
    End Sub


    ''' <summary>
    ''' Ctrl+C on a selected row copies the whole row. It is wired to both KeyDown and KeyUp.
    ''' </summary>
    Public Sub dgv_KeyDown(sender As Object, e As KeyEventArgs)
        Debug.WriteLine(e.KeyCode)
        If e.Control AndAlso e.KeyCode = Keys.C Then
            Dim dgv As DataGridView = sender
            ' While a cell is being edited, dgv_EditingCellKeyDown handles Ctrl+C for the selected
            ' text instead.
            If dgv.IsCurrentCellInEditMode _
            OrElse dgv.SelectedRows.Count = 0 Then Return

            Dim dr As DataRow = CType(dgv.SelectedRows.Item(0).DataBoundItem, DataRowView).Row
            CopyRowToClipboard(dr)
        End If
    End Sub

    ''' <summary>
    ''' Routes a click on a data cell by the column's DataPropertyName: link columns open their
    ''' editors, datasheet columns open the PDF, and button columns, which have no DataPropertyName,
    ''' go to dgcButtonClick.
    ''' </summary>
    Public Sub dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        '
        ' Deal with click in a cell
        '
        If e.RowIndex < 0 Then Exit Sub

        Dim dgv As DataGridView = sender
        Dim dgvc As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
        Dim dgvcell As DataGridViewCell = dgv.Rows(e.RowIndex).Cells(e.ColumnIndex)
        Dim dgvr As DataGridViewRow = dgv.Rows(e.RowIndex)

        Dim sr As New ScheduleRow(dgvr)
        Dim strValveMfgPartNumber As String = sr.ValveMfgPartNumber
        Dim strActuatorMfgPartNumber As String = sr.ActuatorMfgPartNumber

        Select Case dgvc.DataPropertyName
            Case "Tag"
                ' A click acts only when the cell's style font is underlined, so cells in these
                ' columns that are not shown as links do nothing.
                If Not dgvcell.Style.Font Is Nothing AndAlso dgvcell.Style.Font.Underline Then
                    '
                    '  Edit the tags
                    '
                    Dim frmNew As New frmEditTags
                    frmNew.Initialize(sr.Qty, sr.Tag)
                    If frmNew.ShowDialog() = DialogResult.OK Then
                        sr.SetTag(frmNew.GetTag)

                        ' The new tag count can now differ from the quantity, so the Qty and Tag
                        ' colours are reworked for this row.
                        UpdateTagQtyColors(sr, dgvr)
                    End If

                End If

            ' The dialog gets every schedule row so it can offer the same setup code for matching
            ' rows; with ConfigureMultiple, every row in its SelectedRows is changed, otherwise
            ' only the clicked row.
            Case "SetupCode"
                '
                '  Configure Setup Code for the given valve/actuator combination.
                '
                If Not dgvcell.Style.Font Is Nothing AndAlso dgvcell.Style.Font.Underline Then
                    Dim listScheduleRows = DataManager.GetAllScheduleRows
                    Dim frmNew As New frmSetupCode
                    frmNew.Initialize(strValveMfgPartNumber, strActuatorMfgPartNumber, sr.SetupCode, DalvirixGlobals.Current.DalvirixConnection, DalvirixGlobals.Current.Region, listScheduleRows)
                    If frmNew.ShowDialog() = DialogResult.OK Then
                        Dim intSetupCodeValue As Integer = frmNew.SelectedSetupCodeValue

                        ' Check and see if the user wants to configure duplicates too
                        If frmNew.ConfigureMultiple Then
                            ' Formatting is off while rows change and each row's assembly part
                            ' number is rebuilt right after its setup code is set; the refresh and
                            ' column resize that follow show the new part numbers.
                            IgnoreDatabinding = True
                            SwForm.HourglassOn(Me.ParentForm)
                            For Each sr1 As ScheduleRow In frmNew.SelectedRows
                                sr1.SetSetupCode(frmNew.SelectedSetupCodeValue, frmNew.SelectedSetupCode)
                                sr1.UpdateAssemblyPartNumber()
                            Next
                            SwForm.HourglassOff(Me.ParentForm, False)
                            IgnoreDatabinding = False
                        Else
                            IgnoreDatabinding = True
                            sr.SetSetupCode(frmNew.SelectedSetupCodeValue, frmNew.SelectedSetupCode)
                            sr.UpdateAssemblyPartNumber()
                            IgnoreDatabinding = False
                        End If

                        ' Rebind the table
                        dgv.Refresh()
                        dgv.AutoResizeColumns()
                    End If
                End If

            ' Opens the part code picker when more than one code is available, as the link
            ' formatting shows, and applies the choice to one row or to every row the dialog
            ' selected.
            Case "PCode", "PCodeDescription"
                '
                '  Determine whether more than one part is available.
                '
                If Not dgvcell.Style.Font Is Nothing AndAlso dgvcell.Style.Font.Underline Then
                    Dim listScheduleRows = DataManager.GetAllScheduleRows
                    Dim frmNew As New frmSelectPCode
                    frmNew.Initialize(sr, listScheduleRows)
                    If frmNew.ShowDialog() = DialogResult.OK Then
                        Dim strPCode As String = frmNew.SelectedPCode
                        Dim strPCodeDesc As String = frmNew.SelectedPCodeDescription
                        Dim dblPcodePrice As Double = frmNew.SelectedPCodePrice

                        ' Check and see if the user wants to configure duplicates too
                        If frmNew.ConfigureMultiple Then
                            IgnoreDatabinding = True
                            SwForm.HourglassOn(Me.ParentForm)
                            For Each sr1 As ScheduleRow In frmNew.SelectedRows
                                ' For each row, the code and its description go in before the
                                ' assembly part number is rebuilt, and the price goes in before
                                ' the row's prices are recomputed.
                                sr1.PCode = strPCode
                                sr1.PCodeDescription = strPCodeDesc
                                sr1.UpdateAssemblyPartNumber()
                                sr1.PCodePrice = dblPcodePrice
                                sr1.UpdatePrices()
                            Next
                            SwForm.HourglassOff(Me.ParentForm, False)
                            IgnoreDatabinding = False
                        Else
                            IgnoreDatabinding = True
                            sr.PCode = strPCode
                            sr.PCodeDescription = strPCodeDesc
                            sr.UpdateAssemblyPartNumber()
                            sr.PCodePrice = dblPcodePrice
                            sr.UpdatePrices()
                            IgnoreDatabinding = False
                        End If
                        '
                        '  Added code to call update prices to handle the Aux Items
                        '  selected with the Valve Assemblies when no Application is set.
                        '
                        UpdatePrices()

                        ' Rebind so the selections will appear
                        dgv.Refresh()
                        dgv.AutoResizeColumns()
                    End If

                End If
            ' The accessory dialog may add rows, so the totals are refreshed afterwards whatever
            ' the dialog's result.
            Case "AccessoryMfgPartNumber"
                If Not dgvcell.Style.Font Is Nothing AndAlso dgvcell.Style.Font.Underline Then
                    Dim frmNew As New frmAddAccessory
                    frmNew.Initialize(sr, DalvirixGlobals.Current.Region, tcSchedules.SelectedTab.Name)
                    frmNew.ShowDialog()
                    '
                    ' Update prices now, to include possibility of adding an Aux Item.
                    '
                    UpdatePrices()
                End If

            Case "PipingPackage"
                ' Call up the Piping Package Config
                If Not dgvcell.Style.Font Is Nothing AndAlso dgvcell.Style.Font.Underline Then
                    ValveSizer.ConfigureValvePipingPackage(sr)
                End If

            ' The PDF name is read from the row column of the same name as the clicked column; an
            ' empty value opens nothing.
            Case "AssemblyDatasheet", "ActuatorDatasheet"
                '
                ' Dispatch to Assembly Datasheet PDF
                '
                Dim strPdfFile As String = SwDataRow.GetStringValue(sr.Row, dgvc.DataPropertyName, "", "")
                If Not strPdfFile = String.Empty Then DalvirixGlobals.Current.ShowPdfFile(strPdfFile)

            ' Only the button columns made in InitializeScheduleTable have an empty
            ' DataPropertyName here.
            Case ""
                If TypeOf (dgvcell) Is DataGridViewButtonCell Then
                    dgcButtonClick(dgv, e)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs the Delete, Edit or Copy button of a row, chosen by the clicked column's Text.
    ''' </summary>
    Private Sub dgcButtonClick(dgv As DataGridView, e As DataGridViewCellEventArgs)

        Dim sr As New ScheduleRow(dgv.Rows(e.RowIndex))
        Dim btn As DataGridViewButtonCell = dgv.Rows(e.RowIndex).Cells(e.ColumnIndex)
        Dim btnCol As DataGridViewImageButtonColumn = dgv.Columns(e.ColumnIndex)

        Select Case btnCol.Text

            ' Required accessories are refused even though their button is hidden, because the
            ' click event still arrives for the cell.
            Case "Del" 'If the Delete column is clicked
                If sr.RequiredAccessory Then Exit Sub

                ' The confirmation names whether accessories are attached, and its "don't ask" box
                ' is stored so later deletes skip the dialog.
                If Not DalvirixIgnoredSettings.IgnoreConfirmDelete Then
                    Dim frmNew As New frmConfirmDelete
                    frmNew.Initialize(sr.GetCurrentAccessories().Count > 0)
                    Dim result As DialogResult = frmNew.ShowDialog()
                    DalvirixIgnoredSettings.IgnoreConfirmDelete = frmNew.chkConfirmAsk.Checked

                    If result = DialogResult.Cancel Then Exit Sub
                End If

                ' Both flags are raised so the delete does not trigger per-row reformatting; one
                ' full pass follows once they are cleared, and then the totals are refreshed.
                dgv.SuspendLayout()
                mvarIgnoreDatabinding = True
                mvarIgnoreCellValidating = True
                DataManager.DeleteRow(sr)
                mvarIgnoreDatabinding = False
                mvarIgnoreCellValidating = False
                dgv_DataBindingComplete(dgv, Nothing)
                dgv.ResumeLayout()

                UpdatePrices()

            ' Edit hands the row to the host's part selection page and remembers it as
            ' SelectedRow, so the UpdateCurrent methods can write the new selection back into it.
            Case "Edit"
                '
                ' If the given row is an accessory - just exit
                '
                If sr.IsAccessory Then Exit Sub

                '
                ' Edit the selected row
                '
                RedoScheduleRow(sr)
                SelectedRow = sr

            ' Duplicates a row, and its accessories when it is an assembly, into the same table,
            ' placed just after the original.
            Case "Copy"
                '
                '  Copy the assembly - appends to the same schedule.
                '
                Dim intScheduleTableName As ScheduleTableName

                ' The target table follows the selected tab's name; each tab is mapped to its own
                ' schedule.
                Select Case tcSchedules.SelectedTab.Name
                    Case tpWater.Name : intScheduleTableName = ScheduleTableName.Water
                    Case tpSteam.Name : intScheduleTableName = ScheduleTableName.Steam
                    Case tpPressureIndependent.Name : intScheduleTableName = ScheduleTableName.PressureIndependent
                    Case tpDamperActuator.Name : intScheduleTableName = ScheduleTableName.DamperActuator
                    Case tpRetrofit.Name : intScheduleTableName = ScheduleTableName.Retrofit
                    Case tpPiping.Name : intScheduleTableName = ScheduleTableName.Piping
                    Case tpSensors.Name : intScheduleTableName = ScheduleTableName.Sensors
                End Select

                Dim tbl As DataTable = DataManager.GetDataTable(intScheduleTableName)

                ' The clone shares no DataRow with the original, so the edits below leave the
                ' source row untouched.
                Dim drNew As DataRow = SwDataRow.CloneRow(sr.Row)
                Dim srNew As New ScheduleRow(drNew)

                mvarIgnoreDatabinding = True            ' Prevent screen repainting while we work
                mvarIgnoreCellValueChanged = True

                '
                '  Set the next position number.
                '
                If Not srNew.IsAccessory Then
                    ' The copy first gets a Pos past the last row and a fresh AssemblyId, so its
                    ' accessories can be pointed at it and it does not clash with the original.
                    srNew.Pos = (dgv.Rows.Count + 1).ToString
                    srNew.AssemblyId = Guid.NewGuid
                    Dim strNewPos As String = String.Empty

                    ' The copy is then moved to one after the original; for example, copying Pos 2
                    ' in a six-row grid first gives Pos 7, then asks UpdateRowPosition for 3, and
                    ' the returned position lands in mvarNewPos.
                    strNewPos = (CInt(sr.Pos) + 1).ToString

                    'Re-Position the existing rows and the new row
                    mvarNewPos = DataManager.UpdateRowPosition(srNew, strNewPos)

                End If
                '
                '  Insert the new copy into the data table.
                '
                tbl.Rows.Add(drNew)

                '
                ' Are there accessories lined up to be copied?
                '
                Dim dv As DataView = New DataView(sr.Row.Table)
                ' Finds the original assembly's accessories by their ParentAssembly id; each clone
                ' is pointed at the new assembly, and RenumberAccessories then renumbers the new
                ' assembly's accessories.
                dv.RowFilter = "ParentAssembly = '" & sr.AssemblyId.ToString & "'"
                If dv.Count > 0 Then
                    For Each drv As DataRowView In dv
                        '
                        ' Make new rows and modify ParentAssembly to be the newly cloned assembly
                        '
                        Dim drNewA As DataRow = SwDataRow.CloneRow(drv.Row)
                        Dim srNewA As New ScheduleRow(drNewA)
                        srNewA.ParentAssembly = srNew.AssemblyId.ToString

                        '
                        ' Add this accessory to the table
                        '
                        tbl.Rows.Add(drNewA)

                    Next
                    srNew.RenumberAccessories()
                End If

                '
                ' If this is an Accessory Row - place the copy right after the original
                '
                If srNew.IsAccessory Then
                    ' Copying an accessory shifts the parent's later accessories down by one and
                    ' slots the copy in right after the original; for example, with the original
                    ' at PosNumeric 3 and siblings at 4 and 5, those become 5 and 6 and the copy
                    ' takes 4, after which the parent renumbers them.
                    Dim srParent As ScheduleRow = ScheduleRow.GetParentRow(sr)
                    ' Move down the accessories that come after the new one
                    dv = New DataView(sr.Row.Table)
                    dv.RowFilter = "ParentAssembly = '" & srParent.AssemblyId.ToString & "' AND PosNumeric > '" & sr.PosNumeric.ToString & "'"
                    dv.Sort = "PosNumeric"

                    For Each drv As DataRowView In dv
                        Dim sr1 As ScheduleRow = New ScheduleRow(drv.Row)
                        With sr1
                            .PosNumeric += 1
                        End With
                    Next

                    '
                    '  Put the new accessory in sequence after the original
                    '
                    srNew.PosNumeric = sr.PosNumeric + 1
                    '
                    ' - Fix accessory positional numbering
                    '
                    srParent.RenumberAccessories()
                End If


                ' Formatting is turned back on before the full pass so dgv_DataBindingComplete
                ' does not return early; Pos changes are listened to again only after that.
                mvarIgnoreDatabinding = False
                dgv.Refresh()
                dgv_DataBindingComplete(dgv, Nothing)
                mvarIgnoreCellValueChanged = False
        End Select

    End Sub

    ''' <summary>
    ''' Recomputes the totals and colours the Qty and Tag cells of the row at e.RowIndex as rows
    ''' appear in the grid.
    ''' </summary>
    Public Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)
        '
        '  Set the colors of the Qty and Tag cells of the new row and update the price totals.
        '
        Dim dgv As DataGridView = sender
        Dim dgvr As DataGridViewRow = dgv.Rows(e.RowIndex)
        Dim drv As DataRowView = dgvr.DataBoundItem
        Dim sr As New ScheduleRow(drv.Row)

        ' Update the Total Prices
        UpdateTotalPrices()
        UpdateApplicationPrice()

        UpdateTagQtyColors(sr, dgvr)

    End Sub

#End Region

#Region " Cell Editing "

    ''' <summary>
    ''' The grid reuses its editing control from cell to cell, so each handler is removed before it
    ''' is added, which keeps it attached once.
    ''' </summary>
    Public Sub dgv_EditControlShown(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
        Dim dgv As DataGridView
        dgv = CType(sender, DataGridView)
        RemoveHandler dgv.EditingControl.KeyDown, AddressOf dgv_EditingCellKeyDown
        AddHandler dgv.EditingControl.KeyDown, AddressOf dgv_EditingCellKeyDown
        RemoveHandler dgv.EditingControl.PreviewKeyDown, AddressOf dgv_PreviewCellKeyDown
        AddHandler dgv.EditingControl.PreviewKeyDown, AddressOf dgv_PreviewCellKeyDown
        Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
            ' The digits-only filter is attached when a Qty, DamperQty or Pos cell is edited; it
            ' stays attached afterwards, so dgv_EditingCellKeyPress checks the column again
            ' itself.
            Case "Qty", "DamperQty", "Pos"
                RemoveHandler dgv.EditingControl.KeyPress, AddressOf dgv_EditingCellKeyPress
                AddHandler dgv.EditingControl.KeyPress, AddressOf dgv_EditingCellKeyPress
        End Select
    End Sub

    ''' <summary>
    ''' A committed Pos value moves the row to its new place in the position order through the data
    ''' manager, and then reformats the grid and selects the moved row. Edits to other columns,
    ''' header rows, and Pos writes made while mvarIgnoreCellValueChanged is set are ignored.
    ''' </summary>
    Public Sub dgv_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)

        If e.RowIndex < 0 OrElse dgv.Columns(e.ColumnIndex).DataPropertyName <> "Pos" OrElse mvarIgnoreCellValueChanged Then
            Return
        End If

        Dim dgvr As DataGridViewRow = dgv.Rows(e.RowIndex)
        Dim dgvc As DataGridViewCell = dgvr.Cells(e.ColumnIndex)
        ' The ScheduleRow is captured now because the grid rows are rebuilt by the time the
        ' deferred move runs.
        Dim srOldRow As ScheduleRow = New ScheduleRow(dgv.Rows(e.RowIndex))
        ' Renumbering re-sorts the view, which rebuilds the grid's rows under the cell still being
        ' committed (Mono then fails in EndEdit), so the move runs once the edit has ended.
        BeginInvoke(New MethodInvoker(Sub()
        ''  Use the ScheduleRows to perform this operation
        mvarIgnoreCellValueChanged = True
        mvarIgnoreDatabinding = True
        Dim bs As BindingSource = dgv.DataSource
        bs.EndEdit()
        ' The flags keep Pos changes made during repositioning from re-entering this handler or
        ' reformatting rows one by one. A non-empty result is the position the row moved to;
        ' dgv_CellEndEdit selects that row and clears the value.
        mvarNewPos = DataManager.UpdateRowPosition(srOldRow, String.Empty)
        mvarIgnoreDatabinding = False
        If mvarNewPos <> String.Empty Then
            dgv.Refresh()
            dgv_DataBindingComplete(dgv, Nothing)
            dgv_CellEndEdit(dgv, e)
        End If
        mvarIgnoreCellValueChanged = False
                                      End Sub))
    End Sub

    Public Sub dgv_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
        ' We will validate in EndEdit, Value is not true on the First edit.
    End Sub

    Public Sub dgv_CellValidated(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

    ''' <summary>
    ''' Runs after an edit is committed. For Pos it selects and scrolls to the row that
    ''' dgv_CellValueChanged moved. For Qty it stores the new quantity and switches the Tag cell
    ''' between plain text and a tag link. Both cases then refresh the totals and the Qty and Tag
    ''' colours. Edits to other columns leave at once, apart from Tag, which still refreshes.
    ''' </summary>
    Public Sub dgv_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
        ' Note:  This is not activated by an escape
        ' Get the information about the valve
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        System.Diagnostics.Debug.WriteLine("dgv_CellEndEdit")

        IgnoreDatabinding = True

        If GetDgvDataView(dgv).Count = 0 Then Return 'Bale if database is empty

        Dim strColDataPropName As String = dgv.Columns(e.ColumnIndex).DataPropertyName
        Dim dgvrRow As DataGridViewRow = dgv.Rows(e.RowIndex)
        Dim dgvcCell As DataGridViewCell = dgvrRow.Cells(e.ColumnIndex)
        Dim sr As New ScheduleRow(dgv.Rows(e.RowIndex))

        Select Case strColDataPropName
            Case "Pos"
                '
                ' Set the selected cell to the repositioned row.
                '
                If mvarNewPos <> String.Empty Then
                    '
                    ' Clear any other rows that may be selected from the last assembly selection
                    '
                    dgv.ClearSelection()

                    '
                    ' Move to the position and show the assembly 
                    '
                    For Each dgvRow As DataGridViewRow In dgv.Rows
                        Dim srCheck As New ScheduleRow(dgvRow)
                        ' Every row whose Pos equals the new position is selected, and the view
                        ' scrolls to it; mvarNewPos is then cleared so a later edit does not
                        ' reselect it.
                        If srCheck.Pos = mvarNewPos Then
                            dgvRow.Selected = True
                            dgv.FirstDisplayedScrollingRowIndex = dgvRow.Index
                        End If
                    Next

                    mvarNewPos = String.Empty
                End If
            Case "Qty", "DamperQty"
                '
                ' Set the Qty for the assembly and its accessories (except ZG-Brackets)
                '
                Dim intVal As Integer = 0

                Integer.TryParse(dgvcCell.Value.ToString, intVal)
                ' An unparsable or zero quantity becomes 1; for example, "0" or an empty cell
                ' stores 1 and "12" stores 12.
                If intVal = 0 Then intVal = 1
                sr.SetQty(intVal)

                ' Above 1 unit the Tag cell becomes a read-only link that opens frmEditTags; at 1
                ' its style is reset to plain.
                If sr.Row.Table.Columns.Contains("Tag") AndAlso Not sr.IsAccessory Then
                    ' Fix the tag settings
                    Dim tagCell As DataGridViewCell = dgvrRow.Cells("Tag")

                    tagCell.ReadOnly = (intVal > 1)
                    If intVal > 1 Then
                        DalvirixDataGridView.FormatLinkCell(tagCell)
                    Else
                        tagCell.Style = New DataGridViewCellStyle
                    End If
                End If
            Case "Tag"
            Case Else
                ' Other columns need no follow-up, so formatting is switched back on and the
                ' method leaves early.
                IgnoreDatabinding = False : Exit Sub        'Bale early
        End Select

        UpdateTotalPrices()
        UpdateApplicationPrice()

        '
        ' Set Qty's of actuators and accessories that are not equal to the assembly back to lightgreen
        '
        UpdateTagQtyColors(sr, dgvrRow)

        '
        ' Turn the cell back on for now
        '
        IgnoreDatabinding = False
        dgv.Refresh()
    End Sub

    ''' <summary>
    ''' Marks Qty and Tag in red with an explanatory tooltip when an assembly has several tags that
    ''' do not match its quantity, and green otherwise. Accessory, damper actuator, retrofit and
    ''' piping rows are left alone. For example, Qty 3 with 2 tags turns red, Qty 3 with 3 tags
    ''' stays green, and Qty 3 with 1 tag stays green because one tag is never compared.
    ''' </summary>
    Private Sub UpdateTagQtyColors(sRow As ScheduleRow, dgvRow As DataGridViewRow)
        '
        ' Set the color of the Qty Cell for the Valve Assembly based on the color and ToolTip of the 
        ' Tag Cell
        '
        If sRow.IsAccessory OrElse sRow.ScheduleName = ScheduleTableName.DamperActuator Or
        sRow.ScheduleName = ScheduleTableName.Retrofit OrElse sRow.ScheduleName = ScheduleTableName.Piping Then Return

        Dim clrColor As System.Drawing.Color
        Dim strToolTip As String = String.Empty
        '
        '
        If sRow.Qty > 0 AndAlso sRow.NumTags > 1 AndAlso Not sRow.Qty = sRow.NumTags Then
            clrColor = System.Drawing.Color.Tomato
            strToolTip = "The number of tags(" & sRow.NumTags & ") and the selected quantity(" & sRow.Qty & ") do not match"
        Else
            clrColor = System.Drawing.Color.LightGreen
        End If
        '
        dgvRow.Cells("Qty").Style.BackColor = clrColor
        dgvRow.Cells("Qty").ToolTipText = strToolTip
        '
        dgvRow.Cells("Tag").Style.BackColor = clrColor
        dgvRow.Cells("Tag").ToolTipText = strToolTip
    End Sub

    Private Sub dgv_CellKeyDown(sender As Object, e As KeyEventArgs)

        Debug.WriteLine(e.KeyCode)
        If e.KeyCode = Keys.Enter Then
        End If
    End Sub

    Private Sub dgv_CellKeyPress(sender As Object, e As KeyPressEventArgs)

        Debug.WriteLine(e.KeyChar)
        If e.KeyChar = Chr(13) Then
        End If
    End Sub

    ''' <summary>
    ''' Only digits and Backspace reach the cell in Qty, DamperQty and Pos edits, so a minus sign,
    ''' decimal point or letter cannot be typed; other columns are left unfiltered.
    ''' </summary>
    Private Sub dgv_EditingCellKeyPress(sender As Object, e As KeyPressEventArgs)
        '
        '  Allow only digits and delete during editing.
        '
        Dim dgve As DataGridViewTextBoxEditingControl = sender
        Dim dgv As DataGridView = dgve.EditingControlDataGridView
        Debug.WriteLine(e.KeyChar)

        Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
            Case "Qty", "DamperQty", "Pos"
                ' Characters are compared by code, so "0"c to "9"c covers exactly the ten digits.
                If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso (e.KeyChar <> ChrW(Keys.Back)) Then
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Ctrl+C inside an edited cell copies only the selected text and marks the key handled, so
    ''' nothing is copied when no text is selected.
    ''' </summary>
    Private Sub dgv_EditingCellKeyDown(sender As Object, e As KeyEventArgs)
        Dim dgvec As DataGridViewTextBoxEditingControl = sender
        Debug.WriteLine(e.KeyCode)
        If e.Control AndAlso (e.KeyCode And Keys.C) = Keys.C AndAlso Not e.Shift AndAlso Not e.Alt Then
            Dim s As String = dgvec.SelectedText
            If s <> String.Empty Then
                Clipboard.SetText(s)
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' When Enter is pressed in the last visible row, the selection moves to the next cell to the
    ''' right in the same row.
    ''' </summary>
    Private Sub dgv_PreviewCellKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        'Skip over hidden rows while editing cells and using the Return key
        Debug.WriteLine(e.KeyCode)
        Dim dgve As DataGridViewTextBoxEditingControl = sender
        Dim dgv As DataGridView = dgve.EditingControlDataGridView
        If e.KeyCode = Keys.Enter Then
            Dim intNumVisible As Integer = 0
            ' Scans up from the bottom, so intNumVisible ends up as the index of the last visible
            ' row, not a count.
            For I As Integer = dgv.RowCount - 1 To 0 Step -1
                If dgv.Rows(I).Visible Then intNumVisible = I : Exit For
            Next

            ' Enter in that row moves the selection one column to the right instead of leaving the
            ' row.
            If dgve.EditingControlRowIndex = intNumVisible Then dgv.Rows(dgve.EditingControlRowIndex).Cells(dgv.SelectedCells(0).ColumnIndex + 1).Selected = True
        End If
    End Sub


#End Region

#Region " Redo a Row "

    ''' <summary>
    ''' Redoes the Valve Assembly or Actuator with a particular assembly in the Part
    ''' Selection Module based on its ScheduleRow.  This is will open that ScheduleRow for 
    ''' Editing; configure the appropriate Part Selection Page with the Valve/Actuator
    ''' specified by the ScheduleRow and the original Application Parameters that were used
    ''' to build the original Assembly
    ''' </summary>
    ''' <param name="sRow"></param>
    ''' <remarks></remarks>
    Private Sub RedoScheduleRow(sRow As ScheduleRow)
        ' All of the editing is done by the host; this control only remembers the row, in
        ' dgcButtonClick.
        ValveSizer.EditScheduleRow(sRow)
    End Sub

#End Region

#Region " Methods to Access Schedule Information "

    ''' <summary>
    ''' Returns the DataGridView that corresponds to the specified given Schedule Table.
    ''' </summary>
    ''' <param name="intApplication"></param>
    ''' <returns></returns>
    Public Function GetDataGridView(intApplication As ScheduleTableName) As DalvirixDataGridView
        ' Maps each schedule table to its grid; Combined, Unknown and any other value fall back to
        ' the water grid.
        Select Case intApplication
            Case ScheduleTableName.Water : Return dgvScheduleWater
            Case ScheduleTableName.Steam : Return dgvScheduleSteam
            Case ScheduleTableName.PressureIndependent : Return dgvSchedulePressureIndependent
            Case ScheduleTableName.DamperActuator : Return dgvScheduleDamperActuator
            Case ScheduleTableName.Retrofit : Return dgvScheduleRetrofit
            Case ScheduleTableName.Piping : Return dgvSchedulePiping
            Case ScheduleTableName.Sensors : Return dgvScheduleSensors
        End Select

        Return dgvScheduleWater
    End Function

    ''' <summary>
    ''' Returns a list of the ScheduleColumnHeadersLists for the visible
    ''' column headers for a given DataGridView.
    ''' </summary>
    ''' <param name="intApplication"></param>
    ''' <returns></returns>
    Public Function GetVisibleScheduleColumnHeaders(intApplication As ScheduleTableName) As ScheduleColumnHeaderList
        ' Built fresh on every call, so a caller such as CopyRowToClipboard can remove entries
        ' without touching the grid's columns.
        Dim chl As New ScheduleColumnHeaderList
        Dim dgv As DalvirixDataGridView = GetDataGridView(intApplication)
        ' Visible columns in display order, so the list follows the order LoadScheduleTable set
        ' (Mono's GetFirstColumn always returns Nothing). Untagged button columns are left out.
        For Each dgvc As DataGridViewColumn In dgv.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex)
            ' Each data column's Tag holds its ScheduleColumnHeader, including the custom name
            ' copied in by LoadScheduleTable.
            If dgvc.Tag IsNot Nothing Then
                chl.Add(CType(dgvc.Tag, ScheduleColumnHeader))
            End If
        Next

        Return chl
    End Function

    ''' <summary>
    ''' Returns DataRows associated with DataGridView for a given Schedule Table
    ''' </summary>
    ''' <param name="intScheduleTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDataRows(intScheduleTableName As ScheduleTableName) As List(Of DataRow)
        '
        ' Get the Data View for the given Schedule Table
        '
        Dim dgv As DalvirixDataGridView = GetDataGridView(intScheduleTableName)
        ' Rows come in grid order, that is the current PosNumeric sort of the bound view,
        ' whichever direction the Pos header click last chose.
        Dim listRows As New List(Of DataRow)

        For Each dgvr As DataGridViewRow In dgv.Rows
            listRows.Add(CType(dgvr.DataBoundItem, System.Data.DataRowView).Row)
        Next

        Return listRows
    End Function

#End Region

#Region " Utility Routines "

    ''' <summary>
    ''' Only the data manager's tables are cleared; the grids follow through their bindings.
    ''' </summary>
    Public Sub ClearScheduleTables()
        '
        ' Clear the Schedule Managers Tables in the Schedule Manager
        '
        DataManager.ClearScheduleTables()     ' Clear the Schedule Manager Tables
    End Sub
#End Region

#Region " Validate Save "

    ''' <summary>
    ''' Returns the data manager's message, which callers compare with String.Empty before saving.
    ''' </summary>
    Public Function ValidateSchedulesForSaving() As String
        '
        ' Do any validation before saving
        '
        Return DataManager.ValidateSchedulesForSaving()
    End Function

#End Region

#Region " Project Initialization "

    ''' <summary>
    ''' Per-row formatting is switched off for the whole load, since every added row would otherwise
    ''' start another pass. The missing-part lists are filled by the data manager, and its message
    ''' is returned.
    ''' </summary>
    Public Function LoadSchedulesFromXml(valves As ValveTable, _
                                         xmlDoc As XmlDocument, _
                                         intRegion As DalvirixRegion, _
                                         listMissingValves As List(Of String), _
                                         listMissingActuators As List(Of String), _
                                         listRowsWithUnavailableParts As List(Of ScheduleRow)) As String

        '
        ' Read the schedule Details
        '
        mvarIgnoreDatabinding = True
        LoadSchedulesFromXml = DataManager.LoadSchedulesFromXml(valves, xmlDoc, intRegion, listMissingValves, listMissingActuators, listRowsWithUnavailableParts)
        mvarIgnoreDatabinding = False
    End Function

    ''' <summary>
    ''' Net prices are recalculated with formatting off, then the totals are refreshed once.
    ''' </summary>
    Public Sub UpdateNetPrices()
        mvarIgnoreDatabinding = True
        DataManager.UpdateNetPrices()
        mvarIgnoreDatabinding = False
        UpdatePrices()
    End Sub
#End Region

#Region " Save Project "

    ''' <summary>
    ''' Only the water, steam, pressure independent and sensor grids are checked; returns the
    ''' message when all four have no rows, otherwise String.Empty. btnMediaDownload_Click shows the
    ''' message as its error.
    ''' </summary>
    Public Function CheckForEmptySchedules() As String
        ' Check if there is an empty schedule
        Dim boolIsEmptySchedule As Boolean = True
        For Each dgv As DalvirixDataGridView In {dgvScheduleWater, dgvScheduleSteam, dgvSchedulePressureIndependent, dgvScheduleSensors}
            If dgv.RowCount <> 0 Then
                boolIsEmptySchedule = False
                Exit For
            End If
        Next

        If boolIsEmptySchedule Then Return "There are no schedule items to export." Else Return String.Empty

    End Function

#End Region

#Region " Debugging Combined Schedule Tabs "

    ''' <summary>
    ''' Toggles the merged view. Checking it swaps the separate tabs for the Combined page and fills
    ''' dgvCombined with a read-only text copy of the water, steam and pressure independent grids.
    ''' The copy has one column for each visible column name found in any of them, captioned with
    ''' the grid's header text. Unchecking just restores the tabs.
    ''' </summary>
    Private Sub chkMergeSchedules_CheckedChanged(sender As Object, e As EventArgs) Handles chkMergeSchedules.CheckedChanged
        AddRemoveScheduleTabs()
        ' AddRemoveScheduleTabs has already run for both states; only checking goes on to build
        ' the combined table.
        If Not chkMergeSchedules.Checked Then Exit Sub

        Dim arrScheduleGrids As Array = {dgvScheduleWater, dgvScheduleSteam, dgvSchedulePressureIndependent}

        Dim dt1 As New DataTable
        For Each dgv As DalvirixDataGridView In arrScheduleGrids
            Dim bs As BindingSource = dgv.DataSource
            Dim dv As DataView = bs.DataSource
            ' ToTable keeps the view's sort, so row n of this table is grid row n and intRow below
            ' can read formatted values from the same row.
            Dim tblScheduleTable = dv.ToTable
            For Each dtc As DataColumn In tblScheduleTable.Columns
                ' Positions are left out because they restart in each schedule.
                If dtc.ColumnName = "Pos" Then Continue For
                If Not dgv.Columns.Contains(dtc.ColumnName) OrElse Not dgv.Columns(dtc.ColumnName).Visible Then Continue For
                If Not dt1.Columns.Contains(dtc.ColumnName) Then
                    dt1.Columns.Add(dtc.ColumnName, dtc.DataType)
                End If

                '
                ' Put the Column Header Text away as the Caption
                '
                dt1.Columns(dtc.ColumnName).Caption = dgv.Columns(dtc.ColumnName).HeaderText.ToString
            Next

            '
            '  Add dt to dt1
            '
            Dim intRow As Integer = 0
            For Each dr As DataRow In tblScheduleTable.Rows
                '  Add the permissable rows from the dgv in
                Dim drNew As DataRow = dt1.NewRow()
                For Each dtc As DataColumn In tblScheduleTable.Columns
                    If dtc.ColumnName = "Pos" Then Continue For
                    If Not dgv.Columns.Contains(dtc.ColumnName) OrElse Not dgv.Columns(dtc.ColumnName).Visible Then Continue For
                    ' Cells are copied as their formatted text, so the combined grid shows the
                    ' same units and blanks as the source grids.
                    drNew(dtc.ColumnName) = dgv.Rows(intRow).Cells(dtc.ColumnName).FormattedValue.ToString
                Next
                dt1.Rows.Add(drNew)

                intRow += 1
            Next
        Next
        dgvCombined.DataSource = dt1

        dgvCombined.Refresh()
        dgvCombined.Update()

        With dgvCombined
            .AutoGenerateColumns = True
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 34
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing      'Prevent user from messing with the size of the HeaderText

            .EditMode = DataGridViewEditMode.EditOnEnter
            .IgnoreSelectionChanged = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            .RowTemplate.Height = 25


            .RowsDefaultCellStyle.SelectionBackColor = Color.Transparent
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False

            .AllowUserToOrderColumns = True
            .ReadOnly = True                                                 'Prevent user from changing values in the cells
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            .AllowUserToResizeColumns = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing 'Prevent user from messing with the size of the HeaderText
            .AllowUserToResizeRows = False
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .DefaultCellStyle.SelectionBackColor = SystemColors.Window
            .DefaultCellStyle.SelectionForeColor = SystemColors.ControlText


        End With

        Dim dv1 As New DataView      ' Take a clean DataView
        Dim bs1 As New BindingSource()
        ' The final binding goes through a BindingSource so SetCombinedCaptions can read the table
        ' back from it; captions are set after binding because the grid generates its columns
        ' afresh.
        bs1.DataSource = dt1
        dgvCombined.DataSource = bs1
        SetCombinedCaptions()
        dgvCombined.Refresh()
        dgvCombined.Update()

        ' The Combined tab maps to Unknown, so this shows the summed line items of the three valve
        ' schedules.
        UpdateApplicationPrice()

    End Sub

    ''' <summary>
    ''' Captions go on after the last binding, which generates the columns afresh. Under Mono the grid
    ''' binds again when the Combined page is first shown, so the tab switch puts them on once more.
    ''' </summary>
    Private Sub SetCombinedCaptions()
        ' Copies each column's Caption to its grid header; DataSource must be the BindingSource
        ' over a DataTable set by chkMergeSchedules_CheckedChanged.
        Dim dt1 As DataTable = CType(dgvCombined.DataSource, BindingSource).DataSource
        For Each dtc As DataColumn In dt1.Columns
            dgvCombined.Columns(dtc.ColumnName).HeaderText = dt1.Columns(dtc.ColumnName).Caption.ToString
        Next
    End Sub

    ''' <summary>
    ''' Raised while AddRemoveScheduleTabs adds and removes pages, so
    ''' tcSchedules_SelectedIndexChanged ignores the selection changes that this causes.
    ''' </summary>
    Private Property boolIgnoreScheduleTabIndexChange As Boolean = False

    ''' <summary>
    ''' Keeps tcSchedules and colRemovedTabs in one of two states: merged, with the first four pages
    ''' parked, or separate, with the Combined page parked. The collection is 1-based and keyed by
    ''' page name. For example, with pages A B C D E Combined, checking the box gives E Combined
    ''' with A to D parked, and unchecking gives A B C D E again with Combined parked.
    ''' </summary>
    Private Sub AddRemoveScheduleTabs()
        boolIgnoreScheduleTabIndexChange = True
        '
        '  Remove tabs from the tabcontrol if unavailable
        '
        If chkMergeSchedules.Checked Then
            '
            ' Add back the tabs that may have been removed
            '
            tcSchedules.TabPages.Add(colRemovedTabs(1))
            colRemovedTabs.Clear()
            ' Combined was appended above, so after this loop the first four pages are parked in
            ' order as items 1 to 4.
            For I As Integer = 0 To 3
                Dim tabPage1 As TabPage = tcSchedules.TabPages(0)
                colRemovedTabs.Add(tabPage1, tabPage1.Name)
                tcSchedules.TabPages.Remove(tcSchedules.TabPages(0))
            Next
        Else
            ' Add tabs
            Dim blnRemovedCombined As Boolean = True
            ' Nothing parked yet means the call at the end of Initialize: Combined, the last page,
            ' is parked as the only collection item (the region decides how many pages precede it).
            If colRemovedTabs.Count = 0 Then
                ' Whichever page is last is parked, so this relies on Combined still being the
                ' last page when Initialize runs this.
                Dim tabPage1 As TabPage = tcSchedules.TabPages(tcSchedules.TabPages.Count - 1)
                colRemovedTabs.Add(tabPage1, tabPage1.Name)
                tcSchedules.TabPages.Remove(tcSchedules.TabPages(tcSchedules.TabPages.Count - 1))
            Else
                ' Items 1 to 4 go back at indexes 0 to 3, restoring the original order. Combined is
                ' then the last page again and is parked.
                For I As Integer = 0 To 3
                    Dim tabPage1 As TabPage = colRemovedTabs(I + 1)
                    tcSchedules.TabPages.Insert(I, tabPage1)
                Next
                Dim tabPage2 As TabPage = tcSchedules.TabPages(tcSchedules.TabPages.Count - 1)
                colRemovedTabs.Clear()
                colRemovedTabs.Add(tabPage2, tabPage2.Name)
                tcSchedules.TabPages.Remove(tcSchedules.TabPages(tcSchedules.TabPages.Count - 1))
            End If

        End If
        ' Selection changes from tcSchedules are handled again from here on.
        boolIgnoreScheduleTabIndexChange = False
    End Sub
#End Region

#Region " Adjustments to Dalvirix Project "
    ''' <summary>
    ''' Each call makes a new DalvirixProject over the same host and data manager.
    ''' </summary>
    Public Function GetDalvirixProject() As DalvirixProject
        Dim project As New DalvirixProject(ValveSizer, DataManager)

        Return project
    End Function

    ''' <summary>
    ''' Writes the schedules to strSaveAsFileName and returns an error text, or String.Empty on
    ''' success. A PDF is handed to GenerateQuote. With Excel, a workbook is generated. Without
    ''' Excel, a CSV report is written and the user is told the file name.
    ''' </summary>
    Public Function SaveToExcel(strSaveAsFileName As String, boolUseExcel As Boolean, proj As DalvirixProject, Optional boolIsPdf As Boolean = False) As String
        Dim strError As String = String.Empty

        ' GenerateQuote calls back here only when boolIsPdf is False, and this call passes True,
        ' so the two methods cannot loop.
        If boolIsPdf Then Return GenerateQuote(strSaveAsFileName, boolUseExcel, proj, True)
        If boolUseExcel Then
            strError = proj.GenerateExcelWorkbook(strSaveAsFileName, False)
            If Not strError = String.Empty Then Return strError
        Else
            ' The CSV report takes its error through strError, which is checked before anything is
            ' written.
            Dim strData = proj.GenerateCsvReport(strError, ScheduleColumnSets.None)

            If Not strError = String.Empty Then Return strError

            strError = SwFile.FileWriteAll(strSaveAsFileName, strData)
            If Not strError = String.Empty Then Return strError

            DalvirixMessageBox.ShowMessage("File saved as '" & SwFile.FileSpecFileName(strSaveAsFileName) & "'.")
        End If

        Return strError
    End Function

    ''' <summary>
    ''' The quote is the project workbook. As a PDF it is published from a workbook of the same name
    ''' written beside it, so Excel is needed.
    ''' </summary>
    Public Function GenerateQuote(strSaveAsFileName As String, boolUseExcel As Boolean, proj As DalvirixProject, boolIsPdf As Boolean) As String
        ' Non-PDF requests go to SaveToExcel, whose boolIsPdf defaults to False, so control does
        ' not come back here.
        If Not boolIsPdf Then Return SaveToExcel(strSaveAsFileName, boolUseExcel, proj)
        If Not boolUseExcel Then Return "A PDF quote needs Excel."

        ' The workbook goes beside the PDF under the same name; for example, Quote.pdf first
        ' produces Quote.xls, which is then published as the PDF.
        Dim strXlsFileName As String = System.IO.Path.ChangeExtension(strSaveAsFileName, ".xls")
        Dim strError As String = proj.GenerateExcelWorkbook(strXlsFileName, True)
        If Not strError = String.Empty Then Return strError
        Return proj.GeneratePdfFromXls(strSaveAsFileName, strXlsFileName)
    End Function

    ''' <summary>
    ''' The portal import lists every line's part number and quantity. Lines without a part number
    ''' cannot be ordered and are counted in intOmitted instead.
    ''' </summary>
    Public Function SaveToIPortalExcel(strSaveAsFileName As String, boolUseExcel As Boolean, proj As DalvirixProject, ByRef intOmitted As Integer) As String
        ' Builds a two-column CSV with a PartNumber,Qty header and one line per schedule row
        ' across every table. Rows without a part number are counted in intOmitted instead; for
        ' example, 5 rows with 2 blanks give 3 lines and intOmitted 2.
        Dim strError As String = String.Empty
        Dim sbData As New System.Text.StringBuilder("PartNumber,Qty")
        intOmitted = 0
        For Each tSchedule As DataTable In DataManager.ScheduleTables
            For Each dr As DataRow In tSchedule.Rows
                Dim sRow As New ScheduleRow(dr)
                If sRow.RowMfgPartNumber = String.Empty Then
                    intOmitted += 1
                Else
                    ' The part number is quoted and any embedded double quote is doubled, as CSV
                    ' requires; a part number X"1 is written as "X""1" followed by ,3 for quantity
                    ' 3.
                    sbData.Append(vbCrLf & Chr(34) & sRow.RowMfgPartNumber.Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34) & "," & sRow.Qty.ToString)
                End If
            Next
        Next

        ' Without Excel the CSV text is written straight to the requested file name.
        If Not boolUseExcel Then Return SwFile.FileWriteAll(strSaveAsFileName, sbData.ToString)

        ' With Excel the CSV goes to a temporary file that Excel opens and saves under the
        ' requested name; the temporary file is deleted afterwards, and any Excel error is
        ' returned.
        Dim strCsvFileName As String = SwFile.TempFileGetName(DalvirixGlobals.Current.TempFilePath(False), "iPortal", "csv")
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = Aldenor.Office.SwExcel.Application.OpenCsvFromString(sbData.ToString, strCsvFileName, strError, Nothing)
        If wb IsNot Nothing Then strError = Aldenor.Office.SwExcel.Workbook.SaveAs(wb, strSaveAsFileName, True, CType(-1, Microsoft.Office.Interop.Excel.XlFileFormat))
        SwFile.FileDelete(strCsvFileName, False, "")
        Return strError
    End Function

#End Region

#Region " PDF "
    ''' <summary>
    ''' Builds the full distinct datasheet list just to test whether it is empty.
    ''' </summary>
    Public Function HasPdfsToPrint() As Boolean
        Return PdfsToPrint.Count > 0
    End Function
    Public Function PdfsToPrint() As List(Of String)

        Return PdfsToPrint(DataManager.GetAllScheduleRows)

    End Function

    ''' <summary>
    ''' Collects the distinct assembly datasheet names of the given rows in first-seen order; rows
    ''' with an empty name are skipped.
    ''' </summary>
    Public Function PdfsToPrint(listScheduleRows As List(Of ScheduleRow)) As List(Of String)
        Dim listPdfs As New List(Of String)

        '
        ' Collect the distinct assembly datasheets of the given rows
        '
        Dim intRow As Integer = 0
        For Each sr As ScheduleRow In listScheduleRows
            If Not sr.AssemblyDatasheet = String.Empty Then
                If Not listPdfs.Contains(sr.AssemblyDatasheet) Then
                    listPdfs.Add(sr.AssemblyDatasheet)
                End If
            End If
        Next

        Return listPdfs
    End Function

    ''' <summary>
    ''' Lets the user choose rows and prints each distinct assembly datasheet among them, with a
    ''' progress form that can be aborted. A print error asks whether to go on, and No stops
    ''' printing.
    ''' </summary>
    Public Sub PrintPdfs()
        Dim strError As String = String.Empty

        Dim frmSelect As New frmPdfPrint
        frmSelect.Initialize(DataManager.GetAllScheduleRows)
        If frmSelect.ShowDialog() = DialogResult.Cancel Then Exit Sub
        ' Only the rows picked in the dialog are printed, and duplicate datasheets are printed
        ' once.
        Dim listPdfs = PdfsToPrint(frmSelect.SelectedRows)

        If listPdfs.Count = 0 Then Exit Sub

        Dim frmCopy As New frmSwProgressForm()
        frmCopy.Initialize(False, Nothing)

        frmCopy.Text = "Printing PDFs..."
        '
        ' set up the progress forms
        '
        frmCopy.ResetMainProgress(listPdfs.Count)

        frmCopy.ShowOnTop()

        For Each strPdfFilename In listPdfs
            If frmCopy.Abort Then Exit For
            frmCopy.MainMessage = "Printing '" & strPdfFilename & "'"
            frmCopy.IncrementMainProgress()
            '
            ' Print it
            '
            strError = DalvirixGlobals.Current.PrintPdf(strPdfFilename)
            If Not strError = String.Empty Then
                If DalvirixMessageBox.ShowConfirmMessage("There was an error printing the PDF: " & strError & _
                    vbCrLf & vbCrLf & "Do you want to continue print?", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If
            ' Waits half a second after each PDF before sending the next one.
            System.Threading.Thread.Sleep(500)

        Next

        frmCopy.Close()
    End Sub
#End Region

#Region " Part Selection Changed "
    ''' <summary>
    ''' Shows the schedule tab that matches the part selection page the host switched to; types not
    ''' listed leave the tab as it is.
    ''' </summary>
    Public Sub PartSelectionChanged(intPartSelectionType As DalvirixPartSelectionType)
        '
        ' Display the schedule that corresponds to the selection page 
        '
        Select Case intPartSelectionType
            Case DalvirixPartSelectionType.WaterAssembly
                tcSchedules.SelectedTab = tpWater

            Case DalvirixPartSelectionType.DamperActuator
                tcSchedules.SelectedTab = tpDamperActuator

            Case DalvirixPartSelectionType.RetroFit
                tcSchedules.SelectedTab = tpRetrofit

            Case DalvirixPartSelectionType.PipingPackage
                tcSchedules.SelectedTab = tpPiping

            Case DalvirixPartSelectionType.Sensor
                tcSchedules.SelectedTab = tpSensors
        End Select
    End Sub

#End Region

#Region " ConfigureUnits "
    ''' <summary>
    ''' Cells are converted to display units only in dgv_CellFormatting at paint time, so repainting
    ''' the visible page is enough to apply new units.
    ''' </summary>
    Public Sub ConfigureUnits()
        '
        ' Refresh the selected schedule so its cells are shown in the current units.
        '
        tcSchedules.SelectedTab.Refresh()
    End Sub
#End Region

#Region "dgv_RowFromTo "
    '
    ' Setup a routine to do some selective row hiding for the piping table
    '
    Private Sub chkHideChildLineItems_CheckedChanged(sender As Object, e As EventArgs)
        ' Only the piping tab is reformatted in response.
        If ActiveApplicationTab = ScheduleTableName.Piping Then
            ForceDataBindingComplete()
        End If
    End Sub
    '
    ' Routine to refresh all the Schedule Tables in order to hide the Assembly rows
    ' when the Qty has changed. This should be called after the Grand Total and Total 
    ' Values are recalculated for table 
    '
    Public Sub ForceDataBindingComplete()
        ' Runs the full formatting pass over the damper actuator, piping, pressure independent,
        ' retrofit, steam and water grids; it has no effect while IgnoreDatabinding is set.
        For Each objSender As Object In New Object() {dgvScheduleDamperActuator, dgvSchedulePiping, dgvSchedulePressureIndependent, _
                               dgvScheduleRetrofit, dgvScheduleSteam, dgvScheduleWater}
            dgv_DataBindingComplete(objSender, Nothing)
        Next
    End Sub
#End Region

#Region " Search Stuff "
    ''' <summary>
    ''' Are there piping packages in the schedule?
    ''' </summary>
    ''' <returns></returns>
    Function HasPipingPackages() As Boolean
        ' False when there is no piping table or it has no rows.
        Return DataManager.PipingSchedule IsNot Nothing AndAlso DataManager.PipingSchedule.Rows.Count > 0
    End Function
#End Region

#Region " Events "
    ''' <summary>
    ''' These three buttons only raise events; the host that handles them does the actual saving,
    ''' printing and exporting.
    ''' </summary>
    Public Event SaveProjectButtonClick(sender As Object, e As EventArgs)
    Public Event PrintProjectButtonClick(sender As Object, e As EventArgs)
    Public Event ExportToExcelButtonClick(sender As Object, e As EventArgs)

    Private Sub btnSaveProject_Click(sender As Object, e As EventArgs) Handles btnSaveProject.Click
        RaiseEvent SaveProjectButtonClick(Me, New EventArgs)
    End Sub

    Private Sub btnPrintProject_Click(sender As Object, e As EventArgs) Handles btnPrintProject.Click
        RaiseEvent PrintProjectButtonClick(Me, New EventArgs)
    End Sub

    Private Sub btnExportToExcel_Click(sender As Object, e As EventArgs) Handles btnExportToExcel.Click
        RaiseEvent ExportToExcelButtonClick(Me, New EventArgs)
    End Sub

    Private Sub btnSendEmail_Click(sender As Object, e As EventArgs) Handles btnSendEmail.Click
        ' Emailing goes straight through frmShippingInformation with the current global project.
        frmShippingInformation.EmailSchedule(DalvirixGlobals.Current.Project)
    End Sub

    ''' <summary>
    ''' Collects the datasheets of all schedule rows into one zip in the media folder and offers to
    ''' open that folder. Every failure jumps to ErrorExit, which resets the cursor and shows the
    ''' message.
    ''' </summary>
    Private Sub btnMediaDownload_Click(sender As Object, e As EventArgs) Handles btnMediaDownload.Click
        '
        ' Check if there is an empty schedule
        '
        Dim strError As String = String.Empty
        strError = CheckForEmptySchedules()
        If Not strError = String.Empty Then GoTo ErrorExit
        Cursor.Current = Cursors.WaitCursor

        ' The zip is named after the project, or "_Default" when the project name is empty; for
        ' example, a project named Tower gives Tower.zip in the media folder.
        Dim strZipName As String = "_Default"
        Dim listMedia = MediaToDownload()

        If listMedia.Count = 0 Then
            strError = "There is no media to download."
            GoTo ErrorExit
        End If

        Dim zf As New SwZipFile

        If Not ValveSizer.ProjectName.ToString = "" Then strZipName = ValveSizer.ProjectName.ToString

        SwDirectory.DirectoryEnsureExists(DalvirixGlobals.Current.MediaFilesFolder)
        strError = zf.ZipCreate(DalvirixGlobals.Current.MediaFilesFolder & strZipName & ".zip")
        If Not strError = String.Empty Then GoTo ErrorExit

        For Each strMedia In listMedia
            Dim strFile = DalvirixGlobals.Current.MediaFilesFolder & strMedia
            ' Each file is downloaded into the media folder first; one that still does not exist
            ' afterwards is skipped rather than treated as an error.
            DalvirixGlobals.Current.DownloadPdfFile(strMedia)
            If Not System.IO.File.Exists(strFile) Then Continue For

            strError = zf.ZipAddFile(strFile, False)
            If Not strError = String.Empty Then GoTo ErrorExit
            ' Each file is deleted once it is in the zip, so only the zip stays behind in the
            ' media folder.
            SwFile.FileDelete(strFile, False, strError)
            If Not strError = String.Empty Then GoTo ErrorExit
        Next
        '
        ' Tell the user where the zip file is and offer to open the folder
        '
        Cursor.Current = Cursors.Default
        ' strError is reused here for the success message; on this path it is shown as a Yes/No
        ' question, not as an error.
        strError = DalvirixTextTranslations.GetText("msgZipped1", "") & vbCrLf & vbCrLf & DalvirixGlobals.Current.MediaFilesFolder & strZipName & ".zip" & vbCrLf & vbCrLf & DalvirixTextTranslations.GetText("msgZipped2", "")

        If SwMessageBox.ShowConfirmMessage(strError, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            SwFile.FileLaunch(DalvirixGlobals.Current.MediaFilesFolder, "")
        End If
        Exit Sub

' Reached only by GoTo after a failure; the successful path leaves with Exit Sub just above.
ErrorExit:
        Cursor.Current = Cursors.Default
        SwMessageBox.ShowMessage(strError)

    End Sub

    ''' <summary>
    ''' Uses the data manager's media-specific row list rather than GetAllScheduleRows.
    ''' </summary>
    Public Function MediaToDownload() As List(Of String)
        Return MediaToDownload(DataManager.GetAllScheduleRowsForMedia)
    End Function

    ''' <summary>
    ''' Gathers the distinct valve, actuator and sensor datasheet names of the rows. The valve and
    ''' actuator checks run only when the row has that part, and the sensor check only when the
    ''' table has a SensorDatasheet column.
    ''' </summary>
    Public Function MediaToDownload(listScheduleRows As List(Of ScheduleRow)) As List(Of String)
        Dim listMedia As New List(Of String)
        Dim intRow As Integer = 0

        For Each sr As ScheduleRow In listScheduleRows

            '
            ' Check for datasheets of the compond components
            '
            If sr.ValveRow IsNot Nothing Then
                If Not sr.ValveRow("ValveDatasheet").ToString = String.Empty Then
                    Dim strValue As String = sr.ValveRow("ValveDatasheet").ToString
                    ' Values containing "=" are passed through DalvirixTable.ParseDatasheetColumn
                    ' first, and only a non-empty result is kept.
                    If strValue.Contains("=") Then strValue = DalvirixTable.ParseDatasheetColumn(strValue)
                    If Not strValue = String.Empty Then
                        If Not listMedia.Contains(strValue) Then listMedia.Add(strValue)
                    End If
                End If
            End If

            If sr.ActuatorRow IsNot Nothing Then
                If Not sr.ActuatorRow("ActuatorDatasheet").ToString = String.Empty Then
                    Dim strValue As String = sr.ActuatorRow("ActuatorDatasheet").ToString
                    If strValue.Contains("=") Then strValue = DalvirixTable.ParseDatasheetColumn(strValue)
                    If Not strValue = String.Empty Then
                        If Not listMedia.Contains(strValue) Then listMedia.Add(strValue)
                    End If
                End If
            End If

            If sr.Row.Table.Columns.Contains("SensorDatasheet") Then
                If Not sr.Row("SensorDatasheet").ToString = String.Empty Then
                    Dim strValue As String = sr.Row("SensorDatasheet").ToString
                    If strValue.Contains("=") Then strValue = DalvirixTable.ParseDatasheetColumn(strValue)
                    If Not strValue = String.Empty Then
                        If Not listMedia.Contains(strValue) Then listMedia.Add(strValue)
                    End If
                End If
            End If

        Next
        Return listMedia
    End Function


#End Region

    ''' <summary>
    ''' Tells the host which part selection page goes with the newly selected schedule tab. On the
    ''' valve and sensor tabs it also unmerges and sets which view controls are shown. Every handled
    ''' change ends with a fresh application total.
    ''' </summary>
    Private Sub tcSchedules_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcSchedules.SelectedIndexChanged
        ' Tab changes caused by AddRemoveScheduleTabs itself are ignored.
        If boolIgnoreScheduleTabIndexChange Then Return
        Select Case tcSchedules.SelectedTab.Name
            ' The three valve tabs share the water assembly selection page and keep the merge box
            ' and column-set combo visible; the sensor and retrofit tabs hide both.
            Case tpWater.Name, tpSteam.Name, tpPressureIndependent.Name
                ValveSizer.SetPartSelectionModule(DalvirixPartSelectionType.WaterAssembly)
                chkMergeSchedules.Checked = False
                chkMergeSchedules.Visible = True
                cbxShowSelection.Visible = True
            Case tpSensors.Name
                ValveSizer.SetPartSelectionModule(DalvirixPartSelectionType.Sensor)
                chkMergeSchedules.Checked = False
                chkMergeSchedules.Visible = False
                cbxShowSelection.Visible = False
            Case tpRetrofit.Name
                ValveSizer.SetPartSelectionModule(DalvirixPartSelectionType.RetroFit)
                chkMergeSchedules.Checked = False
                chkMergeSchedules.Visible = False
                cbxShowSelection.Visible = False
            ' Captions are put on again here, since the grid can regenerate its columns when the
            ' Combined page is first shown.
            Case tpCombined.Name
                SetCombinedCaptions()
        End Select
        ' Runs for every tab, including those with no case above, so the totals always follow the
        ' visible tab.
        UpdateApplicationPrice()

    End Sub

End Class
