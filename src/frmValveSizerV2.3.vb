' Hosts the main valve-sizing window: one shared schedule control plus several part-selector user
' controls, each built in Initialize and handed that same schedule. Only the selector held in
' ActivePartSelector receives edit, cancel-edit and filter-clearing requests. The menu handlers
' cover the project file lifecycle: new, open, save, save-as, spreadsheet/CSV/PDF export, printing
' and exit. They share the save path, dirty flag and discount multipliers kept in
' DalvirixGlobals.Current. Open, exit and the settings menus first pass through
' PromptAndSaveIfDirty, so unsaved work is offered for saving before it is replaced. Opening a
' file rebuilds CurrentProject and the schedule from XML, reconciles the saved multipliers, then
' refreshes net prices.
Imports Aldenor.IO.SwFile
Imports Aldenor.Office
Imports Aldenor.Windows.Forms
Imports Aldenor.Types
Imports Aldenor.Dalvirix.Data.LookUpTableDictionary
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml
Imports Aldenor.Xml

Partial Public Class frmValveSizerV2
    Inherits System.Windows.Forms.Form
    Implements IValveSizerForm

    ''' <summary>
    ''' Reads and writes the text box directly, so the text box is the only storage; clearing the
    ''' box in ResetFormAndSchedules also clears this property.
    ''' </summary>
    Public Property ProjectCreatedBy As String Implements IValveSizerForm.ProjectCreatedBy
        Get
            Return txtProjectCreatedBy.Text
        End Get
        Set(value As String)
            txtProjectCreatedBy.Text = value
        End Set
    End Property

    Public Property DamperActuatorPartSelector As uctDamperActuatorPartSelection
    Public Property DamperActuatorRetrofitPartSelector As uctDamperActuatorRetrofitPartSelection
    Public Property PipingPackagePartSelector As uctPipingPackagePartSelector
    Public Property WaterAssemblyPartSelector As uctWaterAssemblyPartSelectionV2
    ''' <summary>
    ''' Nothing until Initialize calls ChangePartSelection; EditScheduleRow, CancelEditScheduleRow
    ''' and ClearFormFilters all return without effect while it is still Nothing.
    ''' </summary>
    Public Property ActivePartSelector As DalvirixPartSelector
    Public Property QuicKQuoteSelector As uctQuickQuote
    Public Property SensorSelector As uctSensorSelector

#Region " Form Load and Unload "

    ''' <summary>
    ''' Execute any code that sets column widths in the load event.  If the columns widths are set 
    ''' before the form is loaded then the column widths get messed up.
    ''' </summary>
    Private Sub frmValveSizer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Region-dependent menu visibility is applied at load: the module menu shows only for the
        ' AM and AP regions, and LoadRegion handles the AM-only items.
        LoadRegion()
        mnuModule.Visible = DalvirixGlobals.Current.Region = DalvirixRegion.AM OrElse DalvirixGlobals.Current.Region = DalvirixRegion.AP
        Me.AutoScaleMode = AutoScaleMode.Dpi
    End Sub

    ''' <summary>
    ''' Initializes various modules within the form that have no dependency on the schedule table
    ''' </summary>
    Public Sub Initialize()
        ' Lookup tables are loaded from the global connection before the schedule or any selector
        ' is constructed.
        LoadLookUpTables(DalvirixGlobals.Current.DalvirixConnection)
        Me.Icon = DalvirixGlobals.GetIcon(Me)
        'Initialize the schedule first - other modules will need to be initialized with it
        Me.uctDalvirixSchedule.Initialize(Me)
        ' The water-assembly selector is built first because its height drives the splitter layout
        ' below, and its Valves list is later passed to LoadSchedulesFromXml when a file is
        ' opened.
        WaterAssemblyPartSelector = New uctWaterAssemblyPartSelectionV2
        WaterAssemblyPartSelector.Initialize(Me, Me.uctDalvirixSchedule)
        'Adjust the fixed splitter distance by the height of the control - otherwise there will be a horizontal scroll bar.
        'Always want the consistent spacing between the bottom of the parts tabs and the top of the filter field of the schedule
        scPartsAndSchedule.Height = WaterAssemblyPartSelector.Size.Height + 400
        ' The container is the selector height plus 400, and the splitter sits at the selector
        ' height, so the schedule side always gets the same 400 pixels. For example, a 600-pixel
        ' selector gives a 1000-pixel container with the splitter at 600.
        scPartsAndSchedule.SplitterDistance = WaterAssemblyPartSelector.Size.Height

        DamperActuatorPartSelector = New uctDamperActuatorPartSelection
        DamperActuatorPartSelector.Initialize(Me, Me.uctDalvirixSchedule)

        DamperActuatorRetrofitPartSelector = New uctDamperActuatorRetrofitPartSelection
        DamperActuatorRetrofitPartSelector.Initialize(Me, Me.uctDalvirixSchedule)

        PipingPackagePartSelector = New uctPipingPackagePartSelector
        PipingPackagePartSelector.Initialize(Me, Me.uctDalvirixSchedule)

        QuicKQuoteSelector = New uctQuickQuote
        QuicKQuoteSelector.Initialize(Me, Me.uctDalvirixSchedule)

        ' The sensor selector menu item is made visible here in every region, independent of the
        ' region checks done at load.
        mnuModuleSensorSelector.Visible = True
        SensorSelector = New uctSensorSelector
        SensorSelector.Initialize(Me, Me.uctDalvirixSchedule)

        ' Translations are applied only after every selector exists, so their controls are
        ' included in the translated set.
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
        ' The form starts on the water-assembly selection; this is what first gives
        ' ActivePartSelector a value.
        ChangePartSelection(DalvirixPartSelectionType.WaterAssembly)
        ' CurrentProject is taken from the schedule only after the schedule has been initialized;
        ' ResetFormAndSchedules fetches it again after clearing the tables.
        CurrentProject = Me.uctDalvirixSchedule.GetDalvirixProject
        scPartsAndSchedule.Width = 1200
        ' The splitter handler is attached only after the heights, splitter distance and width are
        ' set, so those initial layout changes do not raise it.
        AddHandler scPartsAndSchedule.SplitterMoved, AddressOf scPartsAndSchedule_SplitterMoved

        ' Registering this form as the global main form is the final step, once every selector is
        ' ready.
        DalvirixGlobals.Current.MainForm = Me
    End Sub

    Public Sub AdjustControlPositioning(ByVal ctlLeft As System.Windows.Forms.Control, ByVal ctlRight As System.Windows.Forms.Control) Implements IValveSizerForm.AdjustControlPositioning
        ' Moves ctlLeft so its right edge sits 6 pixels left of ctlRight, keeping its own Y.
        ' Example: ctlRight at X=300 and ctlLeft 80 wide gives ctlLeft an X of 300 - 86 = 214.
        ctlLeft.Location = New Point(ctlRight.Location.X - (ctlLeft.Width + 6), ctlLeft.Location.Y)
    End Sub

#End Region

#Region " Initialization "


    ''' <summary>
    ''' Shared by New and Open. Filters are cleared first while the active selector still exists.
    ''' Emptying SaveAsFullPath disables File &gt; Save until a path is chosen again, and the
    ''' project object is re-fetched after the tables are cleared.
    ''' </summary>
    Private Sub ResetFormAndSchedules()
        ClearFormFilters()
        Me.uctDalvirixSchedule.ClearScheduleTables()
        txtProjectName.Text = String.Empty
        txtProjectReference.Text = String.Empty
        txtProjectCreatedBy.Text = String.Empty
        DalvirixGlobals.Current.SaveAsFullPath = String.Empty
        DalvirixGlobals.Current.ProjectIsDirty = False
        CurrentProject = Me.uctDalvirixSchedule.GetDalvirixProject
        ' The water discount multiplier is zeroed on every reset; LoadBelFile may set it again
        ' from the file being opened.
        DalvirixGlobals.Current.CurrentWaterDiscountMultiplier = 0
    End Sub

    Public Sub FormatDataGridView(ByVal dgv As DataGridView) Implements IValveSizerForm.FormatDataGridView
        ' Turning off AutoGenerateColumns makes the grid show only columns that were defined on
        ' it, not one for each bound property.
        SwDataGridView.FormatForReadOnlyTable(dgv, True, True)
        dgv.AutoGenerateColumns = False
        dgv.DefaultCellStyle.SelectionForeColor = Color.Black
    End Sub

    Private Sub LoadRegion()
        ' The customer schedule menu and the project information link appear only in the AM
        ' region. The two shipping items also require DeveloperMode.
        mnuCustomerScheduleInformation.Visible = DalvirixGlobals.Current.Region = DalvirixRegion.AM
        mnuShippingInfo.Visible = DalvirixGlobals.Current.Region = DalvirixRegion.AM AndAlso DalvirixGlobals.Current.DeveloperMode
        mnuShippingEmail.Visible = DalvirixGlobals.Current.Region = DalvirixRegion.AM AndAlso DalvirixGlobals.Current.DeveloperMode
        lnkProjectInformation.Visible = DalvirixGlobals.Current.Region = DalvirixRegion.AM
    End Sub

    Public Sub SetControlsVisible(ByVal controls() As System.Windows.Forms.Control, ByVal boolVisible As Boolean) Implements IValveSizerForm.SetControlsVisible
        'For each control in the array passed in, set visible to the value passed in
        For Each ctlCurrent In controls
            ctlCurrent.Visible = boolVisible
        Next
    End Sub

    Public Sub EditScheduleRow(sRow As ScheduleRow) Implements IValveSizerForm.EditScheduleRow
        If ActivePartSelector Is Nothing Then Exit Sub
        ' A row from a different part type switches the active selector first, so the edit is
        ' handled by the selector matching the row.
        If sRow.PartSelectionType <> ActivePartSelector.PartSelectionType Then
            ChangePartSelection(sRow.PartSelectionType)
        End If
        ActivePartSelector.EditScheduleRow(sRow)
    End Sub

    Public Sub CancelEditScheduleRow() Implements IValveSizerForm.CancelEditScheduleRow
        If ActivePartSelector Is Nothing Then Exit Sub
        ActivePartSelector.CancelEditScheduleRow()
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs)
        ClearFormFilters()
    End Sub

    Private Sub ClearFormFilters()
        ' Without an active selector there are no filters to clear, so no hourglass is shown.
        If ActivePartSelector Is Nothing Then Exit Sub
        'Use hourglass because the work is done during filtering event
        SwForm.HourglassOn(Me)
        ActivePartSelector.ClearFormFilters()
        SwForm.HourglassOff(Me)
    End Sub

#End Region

#Region " Menu Options "

    'Element names are based on control text
#Region " File "

    Private Sub mnuFile_DropDownOpening(sender As System.Object, e As System.EventArgs) Handles mnuFile.DropDownOpening
        ' Save is enabled only when the project already has a path; otherwise only Save As can
        ' write it.
        mnuFileSave.Enabled = (DalvirixGlobals.Current.SaveAsFullPath <> String.Empty)
    End Sub

    Private Sub mnuFileNew_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileNew.Click
        ' A True result from CheckSaveOnClose stops the New command before anything is cleared.
        If CheckSaveOnClose() = True Then Exit Sub
        'reset every thing
        ResetFormAndSchedules()
        ' Prices are refreshed after the reset so the empty schedule shows current totals.
        Me.uctDalvirixSchedule.UpdatePrices()
    End Sub

    Private Sub mnuFileOpen_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileOpen.Click
        Dim strFileToOpen As String
        Dim strOriginalPath As String

        ' False means the user cancelled or the save failed, so the current schedule is left
        ' untouched.
        If PromptAndSaveIfDirty() = False Then Exit Sub

        strOriginalPath = DalvirixGlobals.Current.CurrentSchedulesFolder(False)
        strFileToOpen = GetFileOpen(strOriginalPath, "*.bel", DalvirixTextTranslations.GetText("mnuFileOpen", ""), "Dalvirix Files (*.bel)|*.bel", True)
        ' An empty string from the open dialog means the user cancelled.
        If strFileToOpen = String.Empty Then Exit Sub

        ' The form is reset before loading so rows from the previous schedule are not mixed with
        ' the new file.
        ResetFormAndSchedules()
        LoadBelFile(strFileToOpen)
        ' LoadBelFile sets SaveAsFullPath only when loading succeeds, so a failed open leaves Save
        ' disabled after the reset.
        mnuFileSave.Enabled = (DalvirixGlobals.Current.SaveAsFullPath <> String.Empty)
    End Sub

    Private Sub mnuFileSave_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileSave.Click
        SaveFile(False)
    End Sub

    ''' <summary>
    ''' Chooses the normal or the webshop path from globals and saves without an overwrite prompt;
    ''' the result is SaveBelFile's success flag.
    ''' </summary>
    Private Function SaveFile(boolIsWebPath As Boolean) As Boolean
        Dim strSaveAsFullPath As String = String.Empty

        If Not boolIsWebPath Then
            strSaveAsFullPath = DalvirixGlobals.Current.SaveAsFullPath
        Else
            strSaveAsFullPath = DalvirixGlobals.Current.SaveAsWebShopFile
        End If

        SaveFile = SaveBelFile(strSaveAsFullPath, False)
    End Function

    Private Sub mnuFileSaveAs_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileSaveAs.Click
        SaveAsFile(False)
    End Sub

    ''' <summary>
    ''' Asks for a path and stores it in globals before writing, so the chosen path stays current
    ''' even when SaveBelFile returns False. The Save menu item then mirrors whether the write
    ''' succeeded.
    ''' </summary>
    Private Function SaveAsFile(boolIsWebPath As Boolean) As Boolean
        Dim strFileToSaveAs As String
        Dim blnSaved As Boolean

        strFileToSaveAs = GetSaveAsFileNameFromUser(boolIsWebPath)
        If strFileToSaveAs = String.Empty Then
            'No errors - user cancel
            Return False
        End If

        If Not boolIsWebPath Then
            DalvirixGlobals.Current.SaveAsFullPath = strFileToSaveAs
        Else
            DalvirixGlobals.Current.SaveAsWebShopFile = strFileToSaveAs
        End If

        blnSaved = SaveBelFile(strFileToSaveAs, False)

        mnuFileSave.Enabled = blnSaved
        Return blnSaved
    End Function

    ''' <summary>
    ''' Exports only when at least one schedule grid has rows. A detected version of 0 shows
    ''' frmExcelError and falls back to CSV. The error text is then cleared so that dialog is not
    ''' followed by a second message box.
    ''' </summary>
    Private Sub mnuFileExportToExcel_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileExportToExcel.Click
        Dim strExcelError As String = String.Empty
        Dim strExportFileName As String
        Dim boolGoodToSave As Boolean
        Dim boolUseExcel As Boolean

        strExcelError = CheckForEmptySchedules()
        If strExcelError = String.Empty Then
            boolUseExcel = True
            If SwExcel.Application.DetermineInstalledVersion(strExcelError) = 0 Then
                Dim frmError As New frmExcelError
                frmError.Initialize(strExcelError)
                frmError.ShowDialog()
                boolUseExcel = False
                strExcelError = String.Empty
            End If

            strExportFileName = GetExportFileNameFromUser(boolUseExcel, False)
            If strExportFileName = String.Empty Then Exit Sub
            ' Write errors are reported inside SaveExportFile, so strExcelError here carries only
            ' the empty-schedule message.
            boolGoodToSave = SaveExportFile(strExportFileName, boolUseExcel)
        End If

        If Not strExcelError = String.Empty Then
            SwMessageBox.ShowError(strExcelError)
        End If
    End Sub

    ''' <summary>
    ''' Builds a PDF by writing the schedule to a temporary .xls in TempFilePath and converting it
    ''' with CurrentProject.GeneratePdfFromXls into the path the user chose.
    ''' </summary>
    Private Sub ExportToExcel(boolGeneratePdf As Boolean)

        'Get version of Excel and return an error if Excel 2007 or later is not installed
        Dim strError As String = String.Empty
        Dim boolGoodToSave As Boolean
        Dim boolUseExcel As Boolean
        Dim dblExcelVersion As Double
        Dim strExportFileName As String

        strError = CheckForEmptySchedules()
        If strError = String.Empty Then
            boolUseExcel = True
            dblExcelVersion = SwExcel.Application.DetermineInstalledVersion(strError)
            ' A detected version below 12 blocks the PDF route with a message; a failure to detect
            ' the version ends up on this branch too.
            If dblExcelVersion < 12 Then
                'Export to excel 2007 needed to create the pdf
                strError = "This feature requires Excel 2007 or higher."
            Else
                strExportFileName = GetExportFileNameFromUser(boolUseExcel, True)
                If strExportFileName = Nothing Then Exit Sub

                Dim fileName As String = DalvirixGlobals.Current.TempFilePath & "\ExportTemp.xls"
                ' Passing True routes the write through GenerateQuote; if that fails it has
                ' already shown its error, so the method just stops.
                If Not SaveExportFile(fileName, boolUseExcel, True) Then Exit Sub
                strError = CurrentProject.GeneratePdfFromXls(strExportFileName, fileName)
            End If
        End If

        If Not strError = String.Empty Then
            SwMessageBox.ShowError(strError)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the normal export, this path skips the empty-schedule check. When no installed
    ''' version is found it still falls back to CSV after the error dialog.
    ''' </summary>
    Private Sub mnuFileIPortalExport_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileIPortalExport.Click
        Dim strExcelError As String = String.Empty
        Dim strExportFileName As String
        Dim boolGoodToSave As Boolean
        Dim boolUseExcel As Boolean

        boolUseExcel = True
        If SwExcel.Application.DetermineInstalledVersion(strExcelError) = 0 Then
            Dim frmError As New frmExcelError
            frmError.Initialize(strExcelError)
            frmError.ShowDialog()
            boolUseExcel = False
        End If

        strExportFileName = GetExportFileNameFromUser(boolUseExcel, False)
        If strExportFileName = String.Empty Then Exit Sub
        boolGoodToSave = SaveIPortalExportFile(strExportFileName, boolUseExcel)
    End Sub

    ''' <summary>
    ''' The preview is shown modelessly for the current project, so the main form stays usable while
    ''' it is open.
    ''' </summary>
    Private Sub mnuFilePrint_Click(sender As System.Object, e As System.EventArgs) Handles mnuFilePrint.Click
        Dim strError As String = String.Empty
        Dim frmReport As New frmReportPreview
        frmReport.Initialize(CurrentProject)
        frmReport.Show()
    End Sub

    Private Sub mnuFilePrintAllPdfs_Click(sender As System.Object, e As System.EventArgs) Handles mnuFilePrintAllPdfs.Click
        Me.uctDalvirixSchedule.PrintPdfs()
    End Sub

    Private Sub mnuFileExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileExit.Click
        If PromptAndSaveIfDirty() = False Then Exit Sub
        'Any checks that the program can be unloaded go here
        Application.Exit()
    End Sub

    Private Sub mnuFileDownPdfs_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileDownloadPdfs.Click
        Dim strError As String = String.Empty
        Dim frmDownload As New frmPdfDownload

        ' Initialize returning False with an empty error means nothing remains to download, so an
        ' informational message is shown instead of an error.
        If Not frmDownload.Initialize(strError, True) Then
            If Not String.IsNullOrEmpty(strError) Then
                DalvirixMessageBox.ShowError(strError)
            Else
                DalvirixMessageBox.ShowMessage(DalvirixTextTranslations.GetText("msgNoMorePdfs", ""))
            End If
            Exit Sub
        End If

        frmDownload.ShowDialog()
        frmDownload.Close()
    End Sub

    ''' <summary>
    ''' Returns an empty string when any of the eight schedule grids has a row, stopping at the
    ''' first non-empty one. When all eight are empty it returns the message text, which callers use
    ''' as the error.
    ''' </summary>
    Private Function CheckForEmptySchedules() As String
        Dim empty As Boolean = True
        ' make sure some parts are there to actually export
        For Each dgv In {Me.uctDalvirixSchedule.dgvScheduleWater, Me.uctDalvirixSchedule.dgvScheduleSteam, Me.uctDalvirixSchedule.dgvSchedulePressureIndependent,
                         Me.uctDalvirixSchedule.dgvScheduleDamperActuator, Me.uctDalvirixSchedule.dgvSchedulePiping, Me.uctDalvirixSchedule.dgvScheduleRetrofit, Me.uctDalvirixSchedule.dgvScheduleQuickQuote, Me.uctDalvirixSchedule.dgvScheduleSensors}
            If dgv.RowCount <> 0 Then
                empty = False
                Exit For
            End If
        Next
        If empty = True Then
            Return "There are no schedule items to export."
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Returns True when the caller may proceed: nothing was dirty, the user chose No, or the save
    ''' succeeded. Returns False when the user cancelled the prompt or the Save As dialog, or the
    ''' write failed.
    ''' </summary>
    Private Function PromptAndSaveIfDirty() As Boolean
        Dim strMessage As String
        Dim strSaveAsFullPath As String
        Dim blnSaved As Boolean
        Dim rslt As DialogResult

        If DalvirixGlobals.Current.ProjectIsDirty = False Then Return True

        'Prompt to save any changes
        If DalvirixGlobals.Current.SaveAsFullPath = String.Empty Then
            strMessage = "Do you want to save the changes you made to the current schedule?"
        Else
            strMessage = "Do you want to save the changes you made to '" & SwFile.FileSpecFileName(DalvirixGlobals.Current.SaveAsFullPath) & "'?"
        End If

        rslt = MessageBox.Show(strMessage, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

        Select Case rslt
            Case DialogResult.Yes
                ' With no existing path, Yes behaves like Save As, and the chosen path is stored
                ' before writing.
                strSaveAsFullPath = DalvirixGlobals.Current.SaveAsFullPath
                'If there is no existing file name then save as
                If strSaveAsFullPath = String.Empty Then
                    strSaveAsFullPath = GetSaveAsFileNameFromUser(False)
                    If strSaveAsFullPath = String.Empty Then Return False 'Saved as was canceled
                    DalvirixGlobals.Current.SaveAsFullPath = strSaveAsFullPath
                End If
                blnSaved = SaveBelFile(strSaveAsFullPath, False)
                'NOTE:  If save is unsuccessful then the form is still active since we asked nicely
                If blnSaved = False Then Return False

            Case DialogResult.No
                'Don't save - the changes do not have to be saved
                Return True

            Case DialogResult.Cancel
                'Cancel was selected.  We don't care what the user really cancelled, we just want to know whether
                'we should stupidly clean up the form after showing our Open dialog.
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Builds the suggested file name from the cleaned project name, or "Schedule" / "Webshop
    ''' Upload" when that is blank. The name is then offered in a save dialog rooted at the
    ''' schedules folder.
    ''' </summary>
    Private Function GetSaveAsFileNameFromUser(boolIsWebPath As Boolean) As String
        Dim strOriginalPath As String
        Dim strFileName As String
        Dim intWebFile As Integer

        strOriginalPath = DalvirixGlobals.Current.CurrentSchedulesFolder(False)
        intWebFile = 1

        Dim strDefaultFileName As String
        Dim strSaveAsFileName As String
        strDefaultFileName = SwFile.FileSpecCleanFileName(Me.ProjectName, "", Nothing).Trim()

        ' Is a project name defined
        If strDefaultFileName = String.Empty Then
            If boolIsWebPath = False Then
                strDefaultFileName = "Schedule"
            Else
                strDefaultFileName = "Webshop Upload"
            End If

        End If

        ' Since there is a name defined need to test if file has been saved with this name before.
        ' If it has been then add a numeric identifier to the orginal project name
        ' o/w the first file always get overwritten.
        If SwDirectory.DirectoryExists(strOriginalPath) AndAlso SwFile.FileExists(strOriginalPath & "\" & strDefaultFileName & ".bel") Then
            intWebFile = 1
            Dim i As Integer
            For i = 1 To 10000
                strFileName = strOriginalPath & "\" & strDefaultFileName & intWebFile.ToString & ".bel"
                If Not SwFile.FileExists(strFileName) Then
                    Exit For
                Else
                    intWebFile = intWebFile + 1
                End If
            Next
            strDefaultFileName = strDefaultFileName & intWebFile.ToString & ".bel"
        Else
            strDefaultFileName = strDefaultFileName & ".bel"
        End If

        strSaveAsFileName = GetFileSave(strOriginalPath, strDefaultFileName, DalvirixTextTranslations.GetText("mnuFileSaveAs", ""), "Dalvirix Files (*.bel)|*.bel", ".bel")
        Return strSaveAsFileName
    End Function

    ''' <summary>
    ''' AM-region validation runs first: answering No in frmAssembliesNotConfigured aborts the save,
    ''' while the piping-package notice is informational only. The XML is then generated, the
    ''' optional overwrite check runs, and the file is written. The dirty flag is cleared only after
    ''' a successful write.
    ''' </summary>
    Private Function SaveBelFile(strSaveAsFullPath As String, boolConfirmOverwrite As Boolean) As Boolean
        Dim xmlDoc As XmlDocument
        Dim strChildSchedulesWithUnsavedRows As String = String.Empty

        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then

            'Check for any schedule items with no assembly configuration.  Prompt user if any are found
            strChildSchedulesWithUnsavedRows = Me.uctDalvirixSchedule.ValidateSchedulesForSaving()
            If strChildSchedulesWithUnsavedRows <> String.Empty Then
                Dim frmAssemblies As New frmAssembliesNotConfigured
                frmAssemblies.Initialize(strChildSchedulesWithUnsavedRows)
                If frmAssemblies.ShowDialog() = DialogResult.No Then
                    Return False
                End If
                strChildSchedulesWithUnsavedRows = String.Empty
            End If

            If Me.uctDalvirixSchedule.HasPipingPackages() Then
                DalvirixMessageBox.ShowMessage(DalvirixTextTranslations.GetText("txtConfiguredPipingPackage", ""))
            End If

        End If
        xmlDoc = CurrentProject.GenerateBelXmlDocument

        If boolConfirmOverwrite AndAlso SwFile.FileExists(strSaveAsFullPath) Then
            Dim strMessage As String = "The file " & SwFile.FileSpecFileName(strSaveAsFullPath) & " already exists.  Do you want to replace the existing file?"
            If MessageBox.Show(strMessage, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then Return False
        End If

        ' SwXml.Save returns an error string, so the variable is reused here for the write error;
        ' a non-empty value means nothing was saved.
        strChildSchedulesWithUnsavedRows = SwXml.Save(xmlDoc, strSaveAsFullPath)

        If Not strChildSchedulesWithUnsavedRows = String.Empty Then
            Dim strMessage As String = "Cannot save the file '" & SwFile.FileSpecFileName(strSaveAsFullPath) & "': " & strChildSchedulesWithUnsavedRows
            MessageBox.Show(strMessage, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'If the file was saved then the project is no longer dirty.
        DalvirixGlobals.Current.ProjectIsDirty = False
        Return True
    End Function

    ''' <summary>
    ''' Loads a .bel file with the hourglass showing. Project properties and multipliers are read
    ''' only when a Properties element exists, but schedules are loaded either way. Any error is
    ''' shown after ExitPoint, and the save path is recorded only when no error occurred.
    ''' </summary>
    Public Sub LoadBelFile(strFileFullPath As String)
        Dim strError As String = String.Empty
        Dim xmlDoc As XmlDocument
        Dim xeProperties As XmlElement
        Dim strDiscountMultiplierWarningMessage As String
        Dim dblSavedAMWaterDiscountMultiplier As Double
        Dim dblSavedEMAAirDiscountMultiplier As Double
        Dim aryChildWaterValves As List(Of String), aryChildAirDevices As List(Of String)
        Dim aryScheduleRowsWithMissingCharFields As List(Of ScheduleRow)
        Dim frmError As frmMissingParts
        Dim row As ScheduleRow

        SwForm.HourglassOn(Me)
        xmlDoc = SwXml.Load(strFileFullPath, strError)

        If xmlDoc Is Nothing Then
            strError = "Cannot open the file '" & SwFile.FileSpecFileName(strFileFullPath) & "': " & strError
        Else
            ' When the Properties element is absent, both CurrentProject.LoadFromXml and the
            ' multiplier comparison are skipped.
            xeProperties = SwXml.FindChildElementByName(xmlDoc.DocumentElement, "Properties", False)
            If Not (xeProperties Is Nothing) Then
                CurrentProject.LoadFromXml(xmlDoc)
                'Check if the schedule was generated using a different AM Water Multiplier than the current
                'one selected by the user
                dblSavedAMWaterDiscountMultiplier = SwXml.GetChildNodeTextAsDouble(xeProperties, "WaterDiscountMultiplier", 0)
                dblSavedEMAAirDiscountMultiplier = SwXml.GetChildNodeTextAsDouble(xeProperties, "AirDiscountMultiplier", 0)
                ' A saved multiplier of 0, or a missing element (read with default 0), never
                ' raises the prompt. Saved 0.450 against a current 0.500 does. Answering No copies
                ' the saved water multiplier, and a saved air multiplier above 0, into the current
                ' settings.
                If (dblSavedAMWaterDiscountMultiplier <> DalvirixGlobals.Current.WaterDiscountMultiplier AndAlso dblSavedAMWaterDiscountMultiplier > 0) OrElse
                     (dblSavedEMAAirDiscountMultiplier <> DalvirixGlobals.Current.AirDiscountMultiplier AndAlso dblSavedEMAAirDiscountMultiplier > 0) Then
                    strDiscountMultiplierWarningMessage = "The discount multiplier used for this schedule is different from the currently set discount multiplier.  " & vbNewLine & vbNewLine
                    ' The message shows only the current multipliers, not the saved ones.
                    ' Answering Yes keeps them, and UpdateDiscountMultipliers later reprices the
                    ' schedule with them.
                    strDiscountMultiplierWarningMessage += "Current Discount Multiplier: " & DalvirixGlobals.Current.WaterDiscountMultiplier.ToString("0.000") & vbNewLine & vbNewLine
                    strDiscountMultiplierWarningMessage += "Current Air Discount Multiplier: " & DalvirixGlobals.Current.AirDiscountMultiplier.ToString("0.000") & vbNewLine & vbNewLine
                    strDiscountMultiplierWarningMessage += "If you keep the current multiplier, the schedule will be updated to use the current multiplier. Do you want to keep the current multiplier?" & vbNewLine

                    If SwMessageBox.ShowConfirmMessage(strDiscountMultiplierWarningMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        DalvirixGlobals.Current.WaterDiscountMultiplier = dblSavedAMWaterDiscountMultiplier
                        If dblSavedEMAAirDiscountMultiplier > 0 Then
                            DalvirixGlobals.Current.AirDiscountMultiplier = dblSavedEMAAirDiscountMultiplier
                        End If
                    End If
                End If

            End If

            aryChildWaterValves = New List(Of String)
            aryChildAirDevices = New List(Of String)
            aryScheduleRowsWithMissingCharFields = New List(Of ScheduleRow)
            ' LoadSchedulesFromXml fills the three lists passed in: child water valves, child air
            ' devices, and rows whose characteristic fields could not be resolved.
            strError = Me.uctDalvirixSchedule.LoadSchedulesFromXml(Me.WaterAssemblyPartSelector.Valves, xmlDoc, DalvirixGlobals.Current.Region, aryChildWaterValves, aryChildAirDevices, aryScheduleRowsWithMissingCharFields)
            ' Jumps past missing-part handling, the multiplier update and the databinding refresh.
            ' Only the hourglass reset and the error message after ExitPoint still run.
            If Not strError = String.Empty Then GoTo ExitPoint

            If aryScheduleRowsWithMissingCharFields.Count > 0 Then
                frmError = New frmMissingParts
                frmError.Initialize(aryChildWaterValves, aryChildAirDevices, aryScheduleRowsWithMissingCharFields)
                If frmError.ShowDialog() = DialogResult.Yes Then
                    ' Databinding is suppressed while the affected rows are deleted, and
                    ' re-enabled afterwards; ForceDataBindingComplete below then refreshes the
                    ' grids once.
                    Me.uctDalvirixSchedule.IgnoreDatabinding = True
                    For Each row In aryScheduleRowsWithMissingCharFields
                        Me.uctDalvirixSchedule.DataManager.DeleteRow(row)
                    Next
                    Me.uctDalvirixSchedule.IgnoreDatabinding = False
                End If
            End If


            ' Net prices are recomputed after loading so the multiplier chosen above applies to
            ' every loaded row.
            UpdateDiscountMultipliers()
            Me.uctDalvirixSchedule.ForceDataBindingComplete()

            DalvirixGlobals.Current.ProjectIsDirty = False
        End If

ExitPoint:
        SwForm.HourglassOff(Me)
        If Not strError = String.Empty Then
            DalvirixMessageBox.ShowError(strError)
        End If

        If strError = String.Empty Then
            ' Recording the path here is what enables File > Save for the opened file.
            DalvirixGlobals.Current.SaveAsFullPath = strFileFullPath
            DalvirixGlobals.Current.ProjectIsDirty = False
        End If
    End Sub

    ''' <summary>
    ''' Recomputes schedule net prices and re-initializes the quick-quote selector so it reads the
    ''' current multipliers.
    ''' </summary>
    Private Sub UpdateDiscountMultipliers()
        Me.uctDalvirixSchedule.UpdateNetPrices()
        'Reinitlialize to pickup updated multipliers.
        QuicKQuoteSelector.Initialize(Me, Me.uctDalvirixSchedule)

    End Sub


    ''' <summary>
    ''' Builds the save dialog used by every export. The filter lists .xls, adds .xlsx when version
    ''' 12 or later is detected without error, becomes CSV when Excel is not used, and becomes PDF
    ''' for PDF output. The default extension stays xls even when xlsx is offered.
    ''' </summary>
    Private Function GetExportFileNameFromUser(boolUseExcel As Boolean, boolIsPDF As Boolean) As String
        Dim intExportFile As Integer
        Dim strOriginalPath, filter, strFileExt, defaultFileName, strSaveAsFileName As String

        strOriginalPath = DalvirixGlobals.Current.ExportFolder(False)

        filter = "Excel 97-2003 Workbook (*.xls)|*.xls"
        Dim dblExcelVersion As Double
        Dim strExcelError As String = String.Empty
        dblExcelVersion = SwExcel.Application.DetermineInstalledVersion(strExcelError)
        If strExcelError = String.Empty AndAlso dblExcelVersion >= 12 Then
            filter = "Excel 97-2003 Workbook (*.xls)|*.xls|Excel Workbook (*.xlsx)|*.xlsx"
        End If

        strFileExt = SwString.IIf(boolUseExcel, "xls", "csv")
        filter = SwString.IIf(boolUseExcel, filter, "CSV (Comma Separated) (*.csv)|*.csv")

        If boolIsPDF Then
            strFileExt = "pdf"
            filter = "PDF (*.pdf)|*.pdf"
        End If

        ' The counter is found from existing "iPortal Import N.ext" files, starting at 1. If
        ' "iPortal Import 1.xls" and "iPortal Import 2.xls" exist, the count is 3. It
        ' is only used in the default name when the project has no name.
        intExportFile = 1
        Dim strFileName As String
        If SwDirectory.DirectoryExists(strOriginalPath) Then
            intExportFile = 1
            Dim i As Integer
            For i = 1 To 10000
                strFileName = strOriginalPath & "\" & "iPortal Import " & intExportFile.ToString & "." & strFileExt
                If Not SwFile.FileExists(strFileName) Then
                    Exit For
                Else
                    intExportFile = intExportFile + 1
                End If
            Next
        End If

        ' The project name is the default file name; the counted "iPortal Import N" name is used
        ' only when that is empty.
        defaultFileName = CurrentProject.ProjectName

        If defaultFileName = String.Empty Then defaultFileName = "iPortal Import " & intExportFile.ToString

        strSaveAsFileName = GetFileSave(strOriginalPath, defaultFileName & "." & strFileExt, "Save As", filter, strFileExt)

        Return strSaveAsFileName
    End Function

    ''' <summary>
    ''' PDF requests go to GenerateQuote and all others to SaveToExcel. A non-empty error is shown
    ''' here and turns into a False result.
    ''' </summary>
    Private Function SaveExportFile(ByVal strSaveAsFileName As String, boolUseExcel As Boolean, Optional boolIsPDF As Boolean = False) As Boolean
        Dim strError As String = String.Empty

        If boolIsPDF Then
            strError = Me.uctDalvirixSchedule.GenerateQuote(strSaveAsFileName, boolUseExcel, CurrentProject, boolIsPDF)
        Else
            strError = Me.uctDalvirixSchedule.SaveToExcel(strSaveAsFileName, boolUseExcel, CurrentProject, boolIsPDF)
        End If

        If Not strError = String.Empty Then
            MessageBox.Show(strError, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True

    End Function

    Private Function SaveIPortalExportFile(strSaveAsFileName As String, boolUseExcel As Boolean) As Boolean
        Dim strError As String = String.Empty, strMessage As String
        Dim iNumberRecords As Integer = 0

        ' After the call, iNumberRecords holds the count of parts left out of the export; the
        ' warning below is shown only when it is above zero.
        strError = Me.uctDalvirixSchedule.SaveToIPortalExcel(strSaveAsFileName, boolUseExcel, CurrentProject, iNumberRecords)

        If Not strError = String.Empty Then
            MessageBox.Show(strError, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If iNumberRecords > 0 Then
            ' StrWasWere supplies the verb matching the count, so the sentence reads correctly for
            ' one part or several.
            strMessage = "Warning: There " & Aldenor.Types.SwString.StrWasWere(iNumberRecords) & " " & iNumberRecords & " parts omitted because there was no corresponding Schneider Electric part number"
            MessageBox.Show(strMessage, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Function
#End Region ' File


#Region " Extras "


    ''' <summary>
    ''' Multipliers are refreshed after the dialog closes whatever the dialog result, so any
    ''' multiplier edited there reaches the net prices.
    ''' </summary>
    Private Sub mnuExtrasCustomerInformation_Click(sender As System.Object, e As System.EventArgs)
        Dim dlgCust As New frmCustomerInformation
        dlgCust.ShowDialog()
        UpdateDiscountMultipliers()
    End Sub


    ''' <summary>
    ''' Changes are saved or discarded first because an OK in the region/language dialog restarts
    ''' the application, which closes the current schedule.
    ''' </summary>
    Private Sub mnuExtrasLanguage_Click(sender As System.Object, e As System.EventArgs) Handles mnuExtrasLanguage.Click
        'Prompt to save any previous changes
        If PromptAndSaveIfDirty() = False Then Exit Sub

        'Leave the control language untouched.  (Since it hasn't been saved. If this causes a problem 
        'then the properties file will have to be changed somehow - otherwise The resources will be 
        'saved to the proper file, but the properties file will not show the update)

        Dim frmSelect As New frmSelectRegionLanguage
        ' Passing False to Initialize sets up the dialog for use from this menu.
        frmSelect.Initialize(False)
        If frmSelect.ShowDialog() = DialogResult.OK Then
            'Always restart when changing region to reload the pick lists, help and such.
            MessageBox.Show("The program must now restart for these changes to take effect.", DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Application.Restart()
        End If
    End Sub

    ''' <summary>
    ''' Also prompts to save first; after an OK from the units dialog, UnitsChanged runs with the
    ''' hourglass showing.
    ''' </summary>
    Private Sub mnuExtrasCalculationUnits_Click(sender As System.Object, e As System.EventArgs) Handles mnuExtrasCalculationUnits.Click
        'Prompt to save any previous changes
        If PromptAndSaveIfDirty() = False Then Exit Sub

        'Leave the control language untouched.  (Since it hasn't been saved. If this causes a problem 
        'then the properties file will have to be changed somehow - otherwise The resources will be 
        'saved to the proper file, but the properties file will not show the update)

        Dim frmUnits As New frmSelectUnitsAm
        frmUnits.Initialize()
        If frmUnits.ShowDialog() = DialogResult.OK Then
            SwForm.HourglassOn(Me)
            UnitsChanged()
            SwForm.HourglassOff(Me)
        End If
    End Sub

#End Region
#End Region


End Class
