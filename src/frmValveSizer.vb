Imports Aldenor.Types
Imports Aldenor.IO
Imports Aldenor.Xml
Imports Aldenor.Windows.Forms
Imports Aldenor.Data
Imports Aldenor.Office
Imports Aldenor.Dalvirix.Data
Imports System.Xml

Partial Public Class frmValveSizer
    Implements IValveSizerForm
    ''' <summary>
    ''' This comes from the schedule control rather than being built here. ResetFormAndSchedules
    ''' replaces it, and LoadBelFile fills it from the file's Properties element.
    ''' </summary>
    Private CurrentProject As DalvirixProject

    Public Property DiagnosticForm As frmDiagnostic
    Public Property ProjectName() As String Implements IValveSizerForm.ProjectName
        Get
            Return txtProjectName.Text
        End Get
        Set(ByVal Value As String)
            txtProjectName.Text = Value
        End Set
    End Property

    Public Property ProjectReference() As String Implements IValveSizerForm.ProjectReference
        Get
            Return txtProjectReference.Text
        End Get
        Set(ByVal Value As String)
            txtProjectReference.Text = Value
        End Set
    End Property

    Public Property ProjectCreatedBy() As String Implements IValveSizerForm.ProjectCreatedBy
        Get
            Return txtProjectCreatedBy.Text
        End Get
        Set(ByVal Value As String)
            txtProjectCreatedBy.Text = Value
        End Set
    End Property

    Private Sub txtProject_TextChanged(sender As Object, e As EventArgs) Handles txtProjectName.TextChanged, txtProjectReference.TextChanged, txtProjectCreatedBy.TextChanged
        DalvirixGlobals.Current.ProjectIsDirty = True
    End Sub

#Region " Part Selection Controls "

    Public Property DamperActuatorPartSelector As uctDamperActuatorPartSelection
    Public Property RetrofitPartSelector As uctDamperActuatorRetrofitPartSelection
    Public Property PipingPackagePartSelector As uctPipingPackagePartSelector
    Public Property WaterAssemblyPartSelector As uctWaterAssemblyPartSelectionV3
    Public Property ActivePartSelector As DalvirixPartSelector
    Public Property PreviousWaterUnits As FlowWaterUnits.Units Implements IValveSizerForm.PreviousWaterUnits
    Public Property AlreadyPromptUserToSave As Boolean = False

#End Region

    Public Property SensorSelector As uctSensorSelector

    Private Property DalvirixSchedule As uctDalvirixSchedule Implements IValveSizerForm.DalvirixSchedule
        Get
            Return uctDalvirixSchedule
        End Get
        Set(value As uctDalvirixSchedule)
            uctDalvirixSchedule = value
        End Set
    End Property

    Private ReadOnly Property WaterSelector As Object Implements IValveSizerForm.WaterAssemblyPartSelector
        Get
            Return WaterAssemblyPartSelector
        End Get
    End Property
    Private Sub frmValveSizer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadRegion()
        mnuModule.Visible = True
        TestFunctionToolStripMenuItem.Visible = False


    End Sub

    ''' <summary>
    ''' This must run once before any project work. It sets WaterAssemblyPartSelector, which
    ''' LoadBelFile uses for its valve list, and it sets CurrentProject, which save, print, export
    ''' and the customer forms all use. The splash progress bar steps from 40 to 70 as each stage
    ''' finishes.
    ''' </summary>
    Public Sub Initialize()



        'Load our lookup tables
        DalvirixGlobals.WriteLine("Loading Look Up Tables", 1)
        ' The lookup tables are loaded before the schedule and selectors are initialized.
        LookUpTableDictionary.LoadLookUpTables(DalvirixGlobals.Current.DalvirixConnection)
        SwProgressBar.SetValue(DalvirixGlobals.Current.SplashScreenProgressBar, 40)

        'Initialize our schedule
        DalvirixGlobals.WriteLine("Initializing Schedule", 1)
        uctDalvirixSchedule.Initialize(Me)
        SwProgressBar.SetValue(DalvirixGlobals.Current.SplashScreenProgressBar, 50)

        'Lets explicitly set the Part Selector we want to use to load.
        DalvirixGlobals.WriteLine("Initializing Part Selector", 1)
        ' The damper actuator and piping package selectors are not created here. For those types
        ' GetPartSelectionControl returns Nothing, and ChangePartSelection then returns without
        ' changing anything.
        Dim intPartSelectionType = DalvirixPartSelectionType.WaterAssembly
        WaterAssemblyPartSelector = New uctWaterAssemblyPartSelectionV3
        WaterAssemblyPartSelector.Initialize(Me, uctDalvirixSchedule)
        intPartSelectionType = DalvirixPartSelectionType.WaterAssembly


        SwProgressBar.SetValue(DalvirixGlobals.Current.SplashScreenProgressBar, 55)
        ' Height must be set before SplitterDistance, because a SplitContainer rejects a splitter
        ' distance that does not fit inside it. For example, a selector 315 high gives a container
        ' 715 high and a splitter at 290.
        scPartsAndSchedule.Height = WaterAssemblyPartSelector.Size.Height + 400
        scPartsAndSchedule.SplitterDistance = WaterAssemblyPartSelector.Size.Height - 25
        pnlPartSelection.Size = WaterAssemblyPartSelector.Size

        SensorSelector = New uctSensorSelector
        SensorSelector.Initialize(Me, uctDalvirixSchedule)


        RetrofitPartSelector = New uctDamperActuatorRetrofitPartSelection
        RetrofitPartSelector.Initialize(Me, uctDalvirixSchedule)

        'Lets load the text transations AFTER all the child forms have been loaded.
        'This is important to understand the the DalvirixTextTranslations.LoadTextTranslationsForControl 
        'wont traverse buttons that are child controls; ie uctcontrols. DalvirixPartSElector is a user control
        'also. I have reversed the order, so the parts selector is inialized first.
        DalvirixGlobals.WriteLine("Loading Text Translations", 1)
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        ' The initial selector is switched in only after translations, so it is shown already
        ' translated.
        ChangePartSelection(intPartSelectionType)
        SwProgressBar.SetValue(DalvirixGlobals.Current.SplashScreenProgressBar, 60)

        'Lets give the app a project reference.
        CurrentProject = uctDalvirixSchedule.GetDalvirixProject

        DalvirixGlobals.WriteLine("Intialization Complete", 0)
        SwProgressBar.SetValue(DalvirixGlobals.Current.SplashScreenProgressBar, 70)


    End Sub

    'The following procedure is used to align the left control with the right control.
    'The left control is pushed to LHS of the right control.
    Public Sub AdjustControlPositioning(ByVal ctlLeft As Control, ByVal ctlRight As Control) Implements IValveSizerForm.AdjustControlPositioning
        ' This leaves a 6 pixel gap. For example, with the right control at X = 300 and a left
        ' control 100 wide, the left control moves to X = 194.
        ctlLeft.Location = New Point(ctlRight.Location.X - (ctlLeft.Width + 6), ctlLeft.Location.Y)
    End Sub

    ''' <summary>
    ''' The path is cleared so Save stays disabled until Save As or Open sets it again.
    ''' CurrentProject is replaced with the one the cleared schedule returns.
    ''' </summary>
    Private Sub ResetFormAndSchedules()
        'Clear out the schedule tables
        ClearFormFilters()
        uctDalvirixSchedule.ClearScheduleTables()
        txtProjectName.Text = String.Empty
        txtProjectReference.Text = String.Empty
        txtProjectCreatedBy.Text = String.Empty

        'Clear out the save as location.
        DalvirixGlobals.Current.SaveAsFullPath = String.Empty

        'Make sure nothing needs to be saved
        DalvirixGlobals.Current.ProjectIsDirty = False

        'Create a new project.
        CurrentProject = uctDalvirixSchedule.GetDalvirixProject

        'Reset Water Discount Multiplier Back to Default
        DalvirixGlobals.Current.CurrentWaterDiscountMultiplier = 0

    End Sub


    ''' <summary>
    ''' AutoGenerateColumns is off, so only columns defined on the grid, bound through
    ''' DataPropertyName, are shown.
    ''' </summary>
    Public Sub FormatDataGridView(ByVal dgv As DataGridView) Implements IValveSizerForm.FormatDataGridView

        SwDataGridView.FormatForReadOnlyTable(dgv, True, True, False)
        dgv.AutoGenerateColumns = False

        dgv.DefaultCellStyle.SelectionForeColor = Color.Black

    End Sub

    Private Sub LoadRegion()

        'Make sure you cannot see any of the Menu Items that don't apply to the given region.
        mnuCustomerScheduleInformation.Visible = False
        mnuShippingInfo.Visible = False
        mnuShippingEmail.Visible = False

    End Sub

#Region " Control Management "

    Public Sub SetControlsVisible(ByVal controls As Control(), ByVal boolVisible As Boolean) Implements IValveSizerForm.SetControlsVisible

        For Each ctmControl As Control In controls
            ctmControl.Visible = boolVisible
        Next

    End Sub

#End Region

    ''' <summary>
    ''' When the row belongs to another selector type, this switches first so the row reaches the
    ''' matching selector. If no control exists for that type, the current selector stays active and
    ''' receives the row.
    ''' </summary>
    Public Sub EditScheduleRow(ByVal sRow As ScheduleRow) Implements IValveSizerForm.EditScheduleRow

        If ActivePartSelector Is Nothing Then Exit Sub

        If sRow.PartSelectionType <> ActivePartSelector.PartSelectionType Then
            ChangePartSelection(sRow.PartSelectionType)
        End If

        'Pass the sRow up to the valve. To see if we really should edit this record.
        'This procedure will load the UI based on the selected row. It should cancel 
        'editing first though.
        ActivePartSelector.EditScheduleRow(sRow)

    End Sub

    Public Sub CancelEditScheduleRow() Implements IValveSizerForm.CancelEditScheduleRow

        If ActivePartSelector Is Nothing Then Exit Sub
        ActivePartSelector.CancelEditScheduleRow()

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ClearFormFilters()

    End Sub

    ''' <summary>
    ''' This does nothing until a part selector is active.
    ''' </summary>
    Private Sub ClearFormFilters()
        If ActivePartSelector Is Nothing Then Exit Sub
        SwForm.HourglassOn(Me)


        ActivePartSelector.ClearFormFilters()

        SwForm.HourglassOff(Me, False)
    End Sub

    ''' <summary>
    ''' Save is enabled only once a file path is known. The PDF print item is always hidden here,
    ''' although its enabled state is still updated.
    ''' </summary>
    Private Sub mnuFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFile.DropDownOpening

        'Enable the save menu item if we have a current save as full path.
        mnuFileSave.Enabled = (DalvirixGlobals.Current.SaveAsFullPath <> String.Empty)
        mnuFilePrintAllPdfs.Visible = False
        mnuFilePrintAllPdfs.Enabled = uctDalvirixSchedule.HasPdfsToPrint
    End Sub

    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click

        If Not PromptAndSaveIfDirty() Then Exit Sub

        'Reset the form back to blank.
        ResetFormAndSchedules()
        uctDalvirixSchedule.UpdatePrices()
    End Sub

    ''' <summary>
    ''' The dirty check runs before the file dialog, and the reset runs only after a path is chosen.
    ''' Cancelling at either step leaves the current project untouched.
    ''' </summary>
    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click

        'If we have a dirty project using the Save As Full Path, then ask the user if they want to save it.
        If Not PromptAndSaveIfDirty() Then Exit Sub

        Dim strCurrentSchedulesFolder As String = DalvirixGlobals.Current.CurrentSchedulesFolder(False)
        Dim strFullPath As String = SwFile.GetFileOpen(strCurrentSchedulesFolder, "*.bel", DalvirixTextTranslations.GetText("mnuFileOpen", ""), "Dalvirix Files (*.bel)|*.bel", True)

        If strFullPath = String.Empty Then Exit Sub

        'Reset the form back to blank.
        ResetFormAndSchedules()

        'Load the file.
        LoadBelFile(strFullPath)
        mnuFileSave.Enabled = True

    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
        SaveFile()
    End Sub
    Private Sub SaveFile()

        Dim strSaveAsFullPath As String = DalvirixGlobals.Current.SaveAsFullPath
        Dim boolSaveSuccessful As Boolean = SaveBelFile(strSaveAsFullPath, False)

    End Sub
    Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
        SaveAsFile()
    End Sub

    ''' <summary>
    ''' The path is stored before writing. The Save menu item is then enabled only if the write
    ''' succeeded.
    ''' </summary>
    Private Sub SaveAsFile()

        Dim strSaveAsFileName As String = GetSaveAsFileNameFromUser()
        If strSaveAsFileName = String.Empty Then Exit Sub

        DalvirixGlobals.Current.SaveAsFullPath = strSaveAsFileName

        Dim boolSaveSuccessful As Boolean = SaveBelFile(strSaveAsFileName, False)
        mnuFileSave.Enabled = boolSaveSuccessful
    End Sub

    ''' <summary>
    ''' A stored path means an existing file, which is overwritten without asking. Otherwise the
    ''' user is asked for a name.
    ''' </summary>
    Private Sub SaveProjectButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uctDalvirixSchedule.SaveProjectButtonClick
        If DalvirixGlobals.Current.SaveAsFullPath <> String.Empty Then

            'If we have been working from a project then just update it.
            SaveFile()
        Else
            'No project loaded, so prompt user for file name.
            SaveAsFile()
        End If

    End Sub

    ''' <summary>
    ''' A non-empty error from CheckForEmptySchedules jumps straight to prcEnd, so no dialogs are
    ''' shown before the message.
    ''' </summary>
    Private Sub mnuFileExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExportToExcel.Click, uctDalvirixSchedule.ExportToExcelButtonClick

        Dim strError As String = String.Empty

        'Make sure there are rows to export.  If not, show an error message and exit.
        strError = CheckForEmptySchedules()
        If strError <> String.Empty Then
            GoTo prcEnd
        End If

        Dim boolUseExcel As Boolean = True

        'If this PC has not got a version of Excel installed, show an error message, and plan on using CSV instead of XLS.
        If SwExcel.Application.DetermineInstalledVersion(Nothing) = 0 Then
            Dim frmError As New frmExcelError
            frmError.Initialize(strError)
            frmError.Icon = Me.Icon
            frmError.ShowDialog()
            boolUseExcel = False
        End If

        'Get the export file name from the user.  This should have a file extension of either .xls or .csv
        Dim strSaveAsFileName As String = GetExportFileNameFromUser(boolUseExcel)

        'If the user pressed cancel on the dialog show when prompting for the export file name, then exit.
        If strSaveAsFileName = String.Empty Then Exit Sub

        'Perform the export
        Dim boolSaveOK As Boolean = SaveExportFile(strSaveAsFileName, boolUseExcel)

prcEnd:

        'If we have an error, show it to the user.
        If strError <> String.Empty Then
            SwMessageBox.ShowError(strError)
        End If

    End Sub

    ''' <summary>
    ''' The preview opens without blocking and is given the current project as it stands at that
    ''' moment.
    ''' </summary>
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, uctDalvirixSchedule.PrintProjectButtonClick

        Dim strError As String = String.Empty

        Dim frmReport As New frmReportPreview
        frmReport.Icon = Me.Icon

        frmReport.Initialize(CurrentProject)
        frmReport.Show()

    End Sub
    Private Sub mnuFilePrintAllPdfs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrintAllPdfs.Click

        Me.uctDalvirixSchedule.PrintPdfs()

    End Sub
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click

        'User wants to exit the application.

        'If the schedules are dirty then propmt the user, to ask if they want
        'to save this project

        If Not PromptAndSaveIfDirty() Then Exit Sub

        Dim frmConfirmSave As New frmConfirmSave
        frmConfirmSave.Initialize()
        Dim ddr As DialogResult = frmConfirmSave.ShowDialog

        If ddr = DialogResult.Yes Then
            'Save changes and exit!
            If mnuFileSave.Enabled AndAlso DalvirixGlobals.Current.SaveAsFullPath <> String.Empty Then
                SaveFile()
            Else
                SaveAsFile()
            End If
        ElseIf ddr = DialogResult.Cancel Then
            Exit Sub
        End If

        ' This flag makes FormClosing skip its own save prompt when Application.Exit closes the
        ' form, so the user is not asked twice.
        AlreadyPromptUserToSave = True
        Application.Exit()
    End Sub

    ''' <summary>
    ''' When Initialize returns False, an empty error means there is nothing left to download rather
    ''' than a failure.
    ''' </summary>
    Private Sub mnuFileDownPdfs_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuFileDownloadPdfs.Click
        Dim strError As String = String.Empty
        Dim frmPdfDownload As New frmPdfDownload

        If Not frmPdfDownload.Initialize(strError, True) Then
            If strError <> String.Empty Then
                'There was an error.
                DalvirixMessageBox.ShowError(strError)
            Else
                'There are no more pdfs to download
                DalvirixMessageBox.ShowMessage(DalvirixTextTranslations.GetText("msgNoMorePdfs", ""))
            End If
        Else
            frmPdfDownload.ShowDialog()
            frmPdfDownload.Close()
        End If

    End Sub
    ''' <summary>
    ''' One row in any of the five schedule grids is enough to allow export. This returns the
    ''' message text, or an empty string when export may go ahead.
    ''' </summary>
    Private Function CheckForEmptySchedules() As String

        'This sub just checks to make sure there are rows in the Valve Schedule before it lets the user export to Excel or CSV
        Dim boolNoRows As Boolean = True

        For Each dgv As DalvirixDataGridView In {uctDalvirixSchedule.dgvScheduleWater, uctDalvirixSchedule.dgvScheduleSteam, uctDalvirixSchedule.dgvSchedulePressureIndependent, uctDalvirixSchedule.dgvScheduleSensors, uctDalvirixSchedule.dgvScheduleRetrofit}
            If dgv.RowCount <> 0 Then
                boolNoRows = False
                Exit For
            End If
        Next

        If boolNoRows Then
            Return "There are no schedule items to export."
        End If

        Return String.Empty

    End Function

    ''' <summary>
    ''' Cancelling the file name dialog or a failed save both count as an abort and return False. A
    ''' successful Yes save falls through to the final Return True.
    ''' </summary>
    Private Function PromptAndSaveIfDirty() As Boolean

        'Returns True if the current project can be continued working with,
        'False if whatever the user was meant to be doing should be aborted.

        If DalvirixGlobals.Current.ProjectIsDirty Then
            Dim strMessagePrompt As String
            If DalvirixGlobals.Current.SaveAsFullPath = String.Empty Then
                strMessagePrompt = "Do you want to save the changes you made to the current schedule?"
            Else
                strMessagePrompt = "Do you want to save the changes you made to '" & SwFile.FileSpecFileName(DalvirixGlobals.Current.SaveAsFullPath) & "'?"
            End If
            Select Case MessageBox.Show(strMessagePrompt, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                Case DialogResult.Yes
                    'Save it or get a filename if needed
                    Dim strSaveAsFullPath As String = DalvirixGlobals.Current.SaveAsFullPath

                    If strSaveAsFullPath = String.Empty Then
                        'Prompt to get filename
                        strSaveAsFullPath = GetSaveAsFileNameFromUser()
                        If strSaveAsFullPath = String.Empty Then Return False
                        DalvirixGlobals.Current.SaveAsFullPath = strSaveAsFullPath
                    End If

                    'Save the file.  False is passed in to suppress the "Are you sure you want to overwrite the existing file?" prompt
                    'This is because if we get here we know the $Dirty logic has been tripped and the user has already been asked to save the file
                    'This is needed because otherwise the user will be asked once when prompted to save, and then again here.
                    Dim boolSaveSuccessful As Boolean = SaveBelFile(strSaveAsFullPath, False)
                    If Not boolSaveSuccessful Then Return False

                Case DialogResult.No
                    'Abandoning changes
                    Return True

                Case DialogResult.Cancel
                    'The user wants to abort what it was they were going to do.
                    Return False

            End Select
        End If

        Return True

    End Function

    ''' <summary>
    ''' The name is built from the cleaned project name, or "Schedule" if that is empty. A numeric
    ''' suffix is searched for only when the plain name already exists in the schedules folder. For
    ''' example, if Schedule.bel and Schedule1.bel exist, this suggests Schedule2.bel. If all 10000
    ''' suffixes are taken, 10001 is used.
    ''' </summary>
    Private Function GetSaveAsFileNameFromUser() As String

        Dim strCurrentSchedulesFolder As String = DalvirixGlobals.Current.CurrentSchedulesFolder(False)
        Dim intCount As Integer = 1

        Dim strSuggestedFileName As String = SwFile.FileSpecCleanFileName(ProjectName, "", Nothing).Trim

        If strSuggestedFileName = String.Empty Then
            strSuggestedFileName = "Schedule"
        End If

        If SwDirectory.DirectoryExists(strCurrentSchedulesFolder) AndAlso SwFile.FileExists(strCurrentSchedulesFolder & "\" & strSuggestedFileName & ".bel") Then
            intCount = 1
            Do While intCount <= 10000
                If SwFile.FileExists(strCurrentSchedulesFolder & "\" & strSuggestedFileName & intCount.ToString & ".bel") = False Then
                    Exit Do
                End If
                intCount += 1
            Loop
            strSuggestedFileName = strSuggestedFileName & intCount.ToString & ".bel"
        Else
            strSuggestedFileName = strSuggestedFileName & ".bel"
        End If

        Return SwFile.GetFileSave(strCurrentSchedulesFolder, strSuggestedFileName, DalvirixTextTranslations.GetText("mnuFileSaveAs", ""), "Dalvirix Files (*.bel)|*.bel", ".bel")

    End Function

    ''' <summary>
    ''' The XML is built before the overwrite check, and the dirty flag is cleared only after
    ''' SwXml.Save returns an empty error string.
    ''' </summary>
    Private Function SaveBelFile(ByVal strSaveAsFullPath As String, ByVal boolConfirmOverwrite As Boolean) As Boolean

        'Exports the current project file

        Dim strError As String = String.Empty

        Dim docXml As XmlDocument = CurrentProject.GenerateBelXmlDocument

        If boolConfirmOverwrite AndAlso SwFile.FileExists(strSaveAsFullPath) Then
            Dim strMessagePrompt = "The file " & SwFile.FileSpecFileName(strSaveAsFullPath) & " already exists.  Do you want to replace the existing file?"
            If MessageBox.Show(strMessagePrompt, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                Return False
            End If
        End If

        strError = SwXml.Save(docXml, strSaveAsFullPath)

        If strError <> String.Empty Then
            Dim strErrorMessage = "Cannot save the file '" & SwFile.FileSpecFileName(strSaveAsFullPath) & "': " & strError
            MessageBox.Show(strErrorMessage, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'Mark the project as not dirty.
        DalvirixGlobals.Current.ProjectIsDirty = False

        Return True

    End Function

    ''' <summary>
    ''' This expects ResetFormAndSchedules to have run first, and it needs WaterAssemblyPartSelector
    ''' to exist.
    ''' </summary>
    Public Sub LoadBelFile(ByVal strFileFullPath As String)

        Dim strError As String = String.Empty

        SwForm.HourglassOn(Me)

        'Load the XML Document
        Dim docXml As XmlDocument = SwXml.Load(strFileFullPath, strError)

        If docXml Is Nothing Then
            strError = "Cannot open the file '" & SwFile.FileSpecFileName(strFileFullPath) & "': " & strError
        Else
            'The file exists.  Display the schedules on the piping tab.
            Dim elePropertiesParent As XmlElement = SwXml.FindChildElementByName(docXml.DocumentElement, "Properties", False)

            'Lets load properties if we have a properties object. 1.2 and greater
            If Not elePropertiesParent Is Nothing Then
                CurrentProject.LoadFromXml(docXml)
                Dim dblWaterDiscountMultiplier As Double = SwXml.GetChildNodeTextAsDouble(elePropertiesParent, "WaterDiscountMultiplier", 0)
                If dblWaterDiscountMultiplier <> DalvirixGlobals.Current.WaterDiscountMultiplier Then DalvirixGlobals.Current.CurrentWaterDiscountMultiplier = dblWaterDiscountMultiplier
            End If

            Dim lstFlatsheetPartNumbers As New List(Of String)
            Dim lstDamperPartNumbers As New List(Of String)
            Dim lstRetrofitParts As New List(Of ScheduleRow)

            'Load our schedules.
            'LoadSchedulesFromXml -> LoadScheduleRowFromXml: ScheduleRow.DalvirixPartSelectionType is being populated here.
            strError = Me.uctDalvirixSchedule.LoadSchedulesFromXml(WaterAssemblyPartSelector.Valves, docXml, DalvirixGlobals.Current.Region, lstFlatsheetPartNumbers, lstDamperPartNumbers, lstRetrofitParts)

            ' On a schedule load error this jumps past the price update and data binding.
            If strError <> String.Empty Then GoTo prcEnd

            UpdateDiscountMultipliers()

            Me.uctDalvirixSchedule.ForceDataBindingComplete()

            'Lets mark the project as clean after we load the schedule. 
            'The project should be clean.
            DalvirixGlobals.Current.ProjectIsDirty = False

        End If

prcEnd:

        SwForm.HourglassOff(Me, False)

        If strError <> String.Empty Then
            DalvirixMessageBox.ShowError(strError)
        End If

        'Lets set the current working filespec in the beliom global object.
        If strError = String.Empty Then
            DalvirixGlobals.Current.SaveAsFullPath = strFileFullPath
            DalvirixGlobals.Current.ProjectIsDirty = False
        End If

    End Sub

    Private Sub UpdateDiscountMultipliers()
        uctDalvirixSchedule.UpdateNetPrices()
    End Sub

    ''' <summary>
    ''' This suggests the first free "ScheduleN" name with the chosen extension. For example, if
    ''' Schedule1.csv exists, it offers Schedule2.csv. If the folder is missing it offers Schedule1,
    ''' and if all 10000 names are taken the count ends at 10001.
    ''' </summary>
    Private Function GetExportFileNameFromUser(ByVal boolUseExcel As Boolean) As String

        Dim strCurrentExportFolder As String = DalvirixGlobals.Current.ExportFolder(False)
        Dim strFileExtension As String = SwString.IIf(boolUseExcel, "xls", "csv")
        Dim strFileTypeDescription As String = SwString.IIf(boolUseExcel, "Microsoft Excel Workbook (*.xls)|*.xls", "CSV (Comma Separated) (*.csv)|*.csv")
        Dim intCount As Integer = 1

        If SwDirectory.DirectoryExists(strCurrentExportFolder) Then
            For intCount = 1 To 10000
                If SwFile.FileExists(strCurrentExportFolder & "\Schedule" & intCount.ToString & "." & strFileExtension) = False Then Exit For
            Next
        End If

        Return SwFile.GetFileSave(strCurrentExportFolder, "Schedule" & intCount.ToString & "." & strFileExtension, "Save As", strFileTypeDescription, strFileExtension)

    End Function

    ''' <summary>
    ''' An empty string from SaveToExcel means the export succeeded.
    ''' </summary>
    Private Function SaveExportFile(ByVal strSaveAsFileName As String, ByVal boolUseExcel As Boolean) As Boolean

        Dim strError As String = Me.uctDalvirixSchedule.SaveToExcel(strSaveAsFileName, boolUseExcel, CurrentProject)
        If strError <> String.Empty Then
            MessageBox.Show(strError, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
        End If

        Return True
    End Function

    Private Sub mnuExtrasCustomerInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cForm As New frmCustomerInformation()
        cForm.ShowDialog()
        cForm.Dispose()

        'After we close the form we need to update price discounts.
        UpdateDiscountMultipliers()

    End Sub

    ''' <summary>
    ''' The dirty check runs first so that unsaved work can be kept before the restart.
    ''' </summary>
    Private Sub mnuExtrasLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasLanguage.Click

        If Not PromptAndSaveIfDirty() Then Exit Sub

        Dim frmSelectRegionLanguage As New frmSelectRegionLanguage
        frmSelectRegionLanguage.Icon = Me.Icon

        frmSelectRegionLanguage.Initialize(False)

        If frmSelectRegionLanguage.ShowDialog = DialogResult.OK Then

            MessageBox.Show("The program must now restart for these changes to take effect.", DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Dim frmConfirmSave As New frmConfirmSave
            frmConfirmSave.Initialize()
            Dim ddr As DialogResult = frmConfirmSave.ShowDialog

            If ddr = DialogResult.Yes Then
                'Save changes and exit!
                If mnuFileSave.Enabled AndAlso DalvirixGlobals.Current.SaveAsFullPath <> String.Empty Then
                    SaveFile()
                Else
                    SaveAsFile()
                End If
            End If
            ' Application.Restart closes the open forms and raises FormClosing. Setting this flag
            ' first stops that handler from showing a second save prompt.
            AlreadyPromptUserToSave = True
            Application.Restart()

        End If

    End Sub

    Private Sub mnuExtrasCalculationUnits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasCalculationUnits.Click

        'Change Calculation Units menu item was clicked
        If Not PromptAndSaveIfDirty() Then Exit Sub

        'Display the metric form if we are European, otherwise the American one.
        If DalvirixGlobals.Current.Region = DalvirixRegion.EU Then
            ' IF we are cancelling this form, lets ensure that our previous water units are well,
            ' previous water units. This will handle ticking the metric button if needed.
            PreviousWaterUnits = DalvirixGlobals.Current.Units.FlowWater.DisplayUnit

            Dim frm As New frmSelectUnits
            If frm.ShowDialog = DialogResult.OK Then
                SwForm.HourglassOn(Me)
                UnitsChanged()
                SwForm.HourglassOff(Me, False)
            End If

        Else
            Dim frmAm As New frmSelectUnitsAm
            frmAm.Initialize()
            If frmAm.ShowDialog = DialogResult.OK Then
                SwForm.HourglassOn(Me)
                UnitsChanged()
                SwForm.HourglassOff(Me, False)
            End If
        End If


    End Sub

    ''' <summary>
    ''' The schedule units are reconfigured after the selectors.
    ''' </summary>
    Private Sub UnitsChanged()

        Dim lstPartSelectors() As DalvirixPartSelector = {WaterAssemblyPartSelector}
        For Each bpsControl In lstPartSelectors
            If bpsControl Is Nothing Then
                'Control hasnt been loaded.
                Continue For
            End If
            WaterAssemblyPartSelector.UnitsChanged()
        Next

        uctDalvirixSchedule.ConfigureUnits()
    End Sub

    Private Sub mnuExtrasOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasOptions.Click
        Dim frmOptions As New frmOptions
        frmOptions.Initialize()
        frmOptions.ShowDialog()
        frmOptions.Dispose()

    End Sub

    Private Sub mnuCustomerInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCustomerInformation.Click

        Dim frmCustomerInfo As New frmCustomerInformation
        frmCustomerInfo.Initialize()
        frmCustomerInfo.ShowDialog()
        frmCustomerInfo.Dispose()

        'After we close the form we need to update price discounts.
        UpdateDiscountMultipliers()

    End Sub

    Private Sub mnuCustomerScheduleInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCustomerScheduleInformation.Click

        Dim frmCustomerInfo As New frmCustomerInformation
        frmCustomerInfo.InitializeForProject(CurrentProject)
        frmCustomerInfo.ShowDialog()
        frmCustomerInfo.Dispose()

        'After we close the form we need to update price discounts.
        UpdateDiscountMultipliers()

    End Sub
    Private Sub mnuShippingInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShippingInfo.Click

        Dim frmShippingInfo As New frmShippingInformation
        frmShippingInfo.Initialize(CurrentProject)
        frmShippingInfo.ShowDialog()
        frmShippingInfo.Dispose()

    End Sub


    Private Sub mnuShippingEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShippingEmail.Click
        frmShippingInformation.EmailSchedule(CurrentProject)


    End Sub

    ''' <summary>
    ''' This runs each time the menu opens. With the constant False, only the manual item is shown.
    ''' </summary>
    Private Sub mnuHelp_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.DropDownOpening

        Const boolUseIpv As Boolean = False

        mnuHelpEuSelectProManual.Visible = Not boolUseIpv
        mnuHelpInstructions.Visible = boolUseIpv
        mnuHelpTerminology.Visible = boolUseIpv
        mnuHelpFirstSeperator.Visible = boolUseIpv
        mnuHelpNonSpringNomenclature.Visible = boolUseIpv
        mnuHelpEfsNomenclature.Visible = boolUseIpv
        mnuHelpSecondSeperator.Visible = boolUseIpv
        mnuHelpSpringNomenclature.Visible = boolUseIpv
        mnuHelpValveSizingRules.Visible = boolUseIpv
        mnuHelpEula.Visible = boolUseIpv


    End Sub


    Private Sub mnuHelpSteamCalculation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpSteamCalculation.Click


        Dim scfSteamCalc As New frmSteamCalculation
        scfSteamCalc.Initialize()
        scfSteamCalc.ShowDialog()

    End Sub


    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click

        Using frmAbout As New frmAbout
            frmAbout.Initialize()
            frmAbout.ShowDialog()
        End Using

    End Sub


    Private Sub mnuHelpEuSelectProManual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpEuSelectProManual.Click

        Dim strFileName As String = String.Empty
        strFileName = "SelectPro_UserGuide_V1.4.pdf"
        LaunchHelpFile(strFileName)
    End Sub

    Private Sub mnuHelpInstructions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpInstructions.Click
        LaunchHelpFile("SelectPro_Instructions.pdf")
    End Sub

    Private Sub mnuHelpTerminology_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpTerminology.Click
        LaunchHelpFile("Terminology_SelectPro.pdf")
    End Sub

    Private Sub mnuHelpSpringNomenclature_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpSpringNomenclature.Click
        LaunchHelpFile("ACT_Nomen_Spring_Return.pdf")
    End Sub

    Private Sub mnuHelpNonSpringNomenclature_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpNonSpringNomenclature.Click
        LaunchHelpFile("ACT_Nomen_Non-Spring_Return.pdf")
    End Sub
    Private Sub mnuHelpEfsNomenclature_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpEfsNomenclature.Click
        LaunchHelpFile("EFS Nomenclature.pdf")
    End Sub
    Private Sub mnuHelpValveSizingRules_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpValveSizingRules.Click
        LaunchHelpFile("Valve_Sizing.pdf")
    End Sub

    Private Sub mnuHelpEula_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpEula.Click
        LaunchHelpFile("Dalvirix EULA_Americas.pdf")
    End Sub

    ''' <summary>
    ''' The file names passed in must match files in the Resources\Help folder under the application
    ''' path.
    ''' </summary>
    Private Sub LaunchHelpFile(ByVal strFileName As String)
        SwFile.FileLaunch(DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Help\" & strFileName, "")
    End Sub

    Private Sub mnuHelpContactUs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContactUs.Click


        Select Case DalvirixGlobals.Current.Language
            Case DalvirixLanguage.EN
                SwFile.FileLaunch("http://www.vendor-contact.example/CH/EN/Contact/World/BU_EU.cfm")
            Case DalvirixLanguage.DE
                SwFile.FileLaunch("http://www.vendor-contact.example/CH/de/Contact/World/BU_EU.cfm")
            Case DalvirixLanguage.FR
                SwFile.FileLaunch("http://www.vendor-contact.example/ch/fr/contact/world/bu_eu.cfm?")
            Case DalvirixLanguage.IT
                SwFile.FileLaunch("http://www.vendor-contact.example/ch/it/contact/world/bu_eu.cfm?")
            ' Languages without their own case open an English-language page.
            Case Else
                SwFile.FileLaunch("http://www.vendor-contact.example/ch/en/contact/world/bu_eu.cfm?")
        End Select

    End Sub

#Region " Change Part Selection "

    ''' <summary>
    ''' This returns Nothing for a type with no case, such as PivEnergyModeling, and for a selector
    ''' property that was never assigned.
    ''' </summary>
    Private Function GetPartSelectionControl(ByVal intPartSelectionType As DalvirixPartSelectionType) As DalvirixPartSelector

        Select Case intPartSelectionType
            Case DalvirixPartSelectionType.WaterAssembly
                Return WaterAssemblyPartSelector

            Case DalvirixPartSelectionType.DamperActuator
                Return DamperActuatorPartSelector

            Case DalvirixPartSelectionType.RetroFit
                Return RetrofitPartSelector

            Case DalvirixPartSelectionType.PipingPackage
                Return PipingPackagePartSelector

            Case DalvirixPartSelectionType.Sensor
                Return SensorSelector

            Case Else
                Return Nothing

        End Select

    End Function

    Public Sub ConfigureValvePipingPackage(ByVal sRow As ScheduleRow) Implements IValveSizerForm.ConfigureValvePipingPackage
        mnuModulePipingPackage.Checked = True
        PipingPackagePartSelector.ConfigureValvePipingPackage(sRow)
    End Sub

    ''' <summary>
    ''' Setting Checked raises the matching CheckedChanged handler, and that handler calls
    ''' ChangePartSelection. Nothing happens when the item is already checked. PivEnergyModeling
    ''' checks the water assembly item first and then runs the PIV click handler.
    ''' </summary>
    Public Sub SetPartSelectionModule(ByVal intPartSelectionType As DalvirixPartSelectionType) Implements IValveSizerForm.SetPartSelectionModule
        Select Case intPartSelectionType
            Case DalvirixPartSelectionType.DamperActuator
                mnuModuleDamperActuator.Checked = True
            Case DalvirixPartSelectionType.PipingPackage
                mnuModulePipingPackage.Checked = True
            Case DalvirixPartSelectionType.RetroFit
                mnuModuleActuatorRetrofit.Checked = True
            Case DalvirixPartSelectionType.WaterAssembly
                mnuModulePartsWaterAssembly.Checked = True
            Case DalvirixPartSelectionType.PivEnergyModeling
                mnuModulePartsWaterAssembly.Checked = True
                mnuModulePivEnergyModeling_Click(Nothing, Nothing)
            Case DalvirixPartSelectionType.Sensor
                mnuModuleSensorSelector.Checked = True

        End Select

    End Sub

    ''' <summary>
    ''' The order matters. The panel is emptied first, then the new selector becomes active so
    ''' ClearFormFilters acts on it, and the split is sized before the control is added and docked.
    ''' If there is no control for the requested type, the current selector and panel are left
    ''' untouched.
    ''' </summary>
    Private Sub ChangePartSelection(ByVal intPartSelectionType As DalvirixPartSelectionType)

        Dim bpsPartSelection As DalvirixPartSelector = GetPartSelectionControl(intPartSelectionType)
        If bpsPartSelection Is Nothing Then Exit Sub

        'Remove Current Part Selection Control from Form
        pnlPartSelection.Controls.Clear()

        ActivePartSelector = bpsPartSelection

        ClearFormFilters()
        ' This uses the same +400 / -25 sizing as Initialize, and again height comes before
        ' splitter distance. A selector 500 high gives a container 900 high and a splitter at 475.
        scPartsAndSchedule.Height = bpsPartSelection.Size.Height + 400

        'Set the splitter position.
        scPartsAndSchedule.SplitterDistance = bpsPartSelection.Size.Height - 25
        ' The panel takes the selector's size, as in Initialize, once the holder has laid out the new
        ' split: its bottom anchor follows the holder's scroll area and would shrink it afterwards.
        pnlPartAndScheduleHolder.PerformLayout()
        pnlPartSelection.Size = bpsPartSelection.Size

        SwForm.HourglassOn(Me)

        'Show the new part selection control on the form.
        pnlPartSelection.Controls.Add(bpsPartSelection)
        SwForm.HourglassOff(Me, False)
        bpsPartSelection.Dock = DockStyle.Fill

        'Tell the schedule about the part selection control so it can manage cell appearance.
        uctDalvirixSchedule.PartSelectionChanged(intPartSelectionType)


        'Make sure your focus goes back to the first control on the part selection panel. 
        'Unfortunatly, because this is tied to the second panel, it doesnt apply tot eh 
        'uctPartSElection panel
        pnlPartSelection.Select()

    End Sub

#End Region

    Private Sub mnuPartsUncheckAll(ByVal mnuItemChecked As ToolStripMenuItem)

    End Sub
    Private Sub mnuModule_DropDownOpening(sender As Object, e As EventArgs) Handles mnuModule.DropDownOpening

        mnuModulePartsWaterAssembly.Visible = True
        mnuModulePipingPackage.Visible = False
        mnuModuleDamperActuator.Visible = False
        mnuModuleActuatorRetrofit.Visible = True
        mnuModulePivEnergyModeling.Visible = False
        mnuModuleExportBuilder.Visible = False
        mnuModuleSensorSelector.Visible = True
    End Sub
    ''' <summary>
    ''' Unchecking the other items raises their CheckedChanged handlers too. Those handlers only
    ''' switch selectors when their own item is checked, so only the newly checked item changes the
    ''' selection. Every entry in mnuModule.DropDownItems must be a ToolStripMenuItem, because a
    ''' separator added there would fail the cast in this loop.
    ''' </summary>
    Private Sub mnuPartsCheckChanged(ByVal mnuItemChecked As ToolStripMenuItem)

        If mnuItemChecked.Checked Then
            For Each tsmi As ToolStripMenuItem In mnuModule.DropDownItems
                If Not tsmi.Equals(mnuItemChecked) Then tsmi.Checked = False

            Next
        End If


    End Sub

    'The below subs are so you can only select one parts selection menu item at a time.
    Private Sub mnuPartsDamperActuator_CheckedChanged(sender As Object, e As EventArgs) Handles mnuModuleDamperActuator.CheckedChanged

        mnuPartsCheckChanged(mnuModuleDamperActuator)
        If mnuModuleDamperActuator.Checked Then ChangePartSelection(DalvirixPartSelectionType.DamperActuator)

    End Sub

    ''' <summary>
    ''' This handler is wired to both Click and CheckedChanged, so one click can run
    ''' ChangePartSelection twice. Any exception raised while switching is discarded here.
    ''' </summary>
    Private Sub mnuPartsDamperActuatorRetrofit_Click(sender As Object, e As EventArgs) Handles mnuModuleActuatorRetrofit.Click, mnuModuleActuatorRetrofit.CheckedChanged

        Try

            Dim blnTest As Boolean = True

            mnuPartsCheckChanged(mnuModuleActuatorRetrofit)
            If mnuModuleActuatorRetrofit.Checked Then ChangePartSelection(DalvirixPartSelectionType.RetroFit)

        Catch ex As Exception

        End Try


    End Sub

    Private Sub mnuPartsWaterAssembly_CheckedChanged(sender As Object, e As EventArgs) Handles mnuModulePartsWaterAssembly.CheckedChanged

        mnuPartsCheckChanged(mnuModulePartsWaterAssembly)
        If mnuModulePartsWaterAssembly.Checked Then ChangePartSelection(DalvirixPartSelectionType.WaterAssembly)

    End Sub

    Private Sub mnuPartsPipingPackage_CheckedChanged(sender As Object, e As EventArgs) Handles mnuModulePipingPackage.CheckedChanged

        mnuPartsCheckChanged(mnuModulePipingPackage)
        If mnuModulePipingPackage.Checked Then ChangePartSelection(DalvirixPartSelectionType.PipingPackage)

    End Sub

    Private Sub mnuModulePivEnergyModeling_Click(sender As Object, e As EventArgs) Handles mnuModulePivEnergyModeling.Click


    End Sub

    Private Sub mnuModuleSensorSelector_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuModuleSensorSelector.CheckedChanged

        mnuPartsCheckChanged(mnuModuleSensorSelector)
        If mnuModuleSensorSelector.Checked Then ChangePartSelection(DalvirixPartSelectionType.Sensor)

    End Sub

    Private Function SumWaterFlow() As Integer

        Dim intSum As Integer = 0
        For Each drvWater As DataGridViewRow In uctDalvirixSchedule.dgvScheduleWater.Rows
            Dim sRow As New ScheduleRow(drvWater)
            intSum += SwDataRow.GetIntegerValue(sRow.Row, "Flow", 0, 0)
        Next

        Return intSum

    End Function

    Private Sub mnuModuleExportBuilder_Click(sender As Object, e As EventArgs) Handles mnuModuleExportBuilder.Click
        Dim frmExportBuilder As New frmExportBuilder
        frmExportBuilder.Icon = Me.Icon

        SwForm.HourglassOn(Me)
        frmExportBuilder.Initialize()
        SwForm.HourglassOff(Me, False)
        frmExportBuilder.ShowDialog()
        frmExportBuilder.Dispose()

    End Sub

    Private Sub ScreenSelectionToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim frmModuleSelection As New frmModuleSelection()
        frmModuleSelection.ShowDialog()

        DalvirixMessageBox.ShowMessage(frmModuleSelection.PartSelectionType.ToString)

    End Sub

    Private Sub lnkProjectInformation_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Dim cForm As New frmCustomerInformation()
        cForm.InitializeForProject(CurrentProject)
        cForm.ShowDialog()
        cForm.Dispose()

        'After we close the form we need to update price discounts.
        UpdateDiscountMultipliers()

    End Sub

    ''' <summary>
    ''' This is the only save prompt when the window is closed directly. Exit and the language
    ''' change set AlreadyPromptUserToSave because they have already asked. Cancel keeps the form
    ''' open, Yes saves, and No closes without saving.
    ''' </summary>
    Private Sub frmValveSizer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        If AlreadyPromptUserToSave Then Exit Sub

        Dim frmConfirmSave As New frmConfirmSave
        frmConfirmSave.Initialize()
        Dim ddr As DialogResult = frmConfirmSave.ShowDialog

        Select Case ddr
            Case DialogResult.Cancel
                e.Cancel = True
            Case DialogResult.Yes

                If mnuFileSave.Enabled AndAlso DalvirixGlobals.Current.SaveAsFullPath <> String.Empty Then
                    SaveFile()
                Else
                    SaveAsFile()
                End If
                If DalvirixGlobals.Current.ProjectIsDirty Then e.Cancel = True
        End Select
        frmConfirmSave.Close()

    End Sub

    Private Sub TestFunctionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestFunctionToolStripMenuItem.Click

        Dim lstFormList As New List(Of Form)
        Dim lstLabels As List(Of String)
        For Each t As Type In Me.[GetType]().Assembly.GetTypes()
            If (t.BaseType Is GetType(Form)) Then
                lstFormList.Add(CType(Activator.CreateInstance(t), Form))
            End If
        Next

        lstLabels = New List(Of String)

        For Each Form As Form In lstFormList

            For Each ctl As Control In Form.Controls
                If ctl.[GetType] Is GetType(Label) Then
                    lstLabels.Add(ctl.Name.ToString)
                End If
            Next
        Next

    End Sub

End Class
