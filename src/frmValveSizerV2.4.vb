' Handles the menus, toolbar buttons and closing logic of the main sizing window, which hosts one
' part-selector control at a time above a schedule grid. The module menu items act as a radio
' group: checking one unchecks the rest and, through its CheckedChanged handler, calls
' ChangePartSelection, which swaps the hosted selector and resizes the split container so the
' schedule pane keeps its height. The home image, SetPartSelectionModule and
' ConfigureValvePipingPackage all switch modules by checking or clicking these same menu items, so
' they share that one path. Help and reference items open bundled documents from folders under the
' application path, and the options, customer and shipping dialogs are shown modally and disposed
' afterwards. Saving, exporting and media download rely on the stored save paths and the schedule
' control, and closing the window asks whether to save and can cancel the close.
Option Explicit On
Option Strict On

Imports Aldenor.Data
Imports Aldenor.Excel
Imports Aldenor.IO
Imports Aldenor.Net
Imports Aldenor.Windows.Forms

Partial Public Class frmValveSizerV2
    Inherits System.Windows.Forms.Form
    Implements Aldenor.Dalvirix.IValveSizerForm

    ' ***** FORM LEVEL VARIABLE DECLARATIONS *****

    Private Sub UnitsChanged()
        ' Gathers the selectors that must react to a change of measurement units, so each can
        ' refresh its own inputs before the schedule reconfigures its columns.
        Dim parts() As DalvirixPartSelector = {WaterAssemblyPartSelector, DamperActuatorPartSelector, DamperActuatorRetrofitPartSelector, PipingPackagePartSelector, SensorSelector}
        For Each part As DalvirixPartSelector In parts
            ' A selector that is Nothing has not been created yet, so it is skipped instead of
            ' raising a NullReferenceException.
            If part Is Nothing Then Continue For
            part.UnitsChanged()
        Next
        ' The schedule is updated after the selectors, so it is the last part of the window to
        ' pick up the new units.
        uctDalvirixSchedule.ConfigureUnits()
    End Sub

    ''' <summary>
    ''' The dialog is created fresh on each click and disposed explicitly, because a form shown with
    ''' ShowDialog is only hidden when it closes, not disposed.
    ''' </summary>
    Private Sub mnuExtrasOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasOptions.Click
        Dim frm As New frmOptions
        frm.Initialize()
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub mnuCustomerInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCustomerInformation.Click
        ' Opens customer details without a project, unlike the schedule variant below, which loads
        ' the current project through InitializeForProject.
        Dim frmCustomerInfo As New frmCustomerInformation
        frmCustomerInfo.Initialize()
        frmCustomerInfo.ShowDialog()
        frmCustomerInfo.Dispose()
        ' Discount multipliers are recomputed after the dialog closes, so any customer data edited
        ' in the dialog shows up in the prices straight away.
        UpdateDiscountMultipliers()
    End Sub

    Private Sub mnuCustomerScheduleInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCustomerScheduleInformation.Click
        Dim frmCustomerInfo As New frmCustomerInformation
        frmCustomerInfo.InitializeForProject(CurrentProject)
        frmCustomerInfo.ShowDialog()
        frmCustomerInfo.Dispose()
        UpdateDiscountMultipliers()
    End Sub

    Private Sub mnuShippingInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShippingInfo.Click
        Dim frmShipInfo As New frmShippingInformation
        frmShipInfo.Initialize(CurrentProject)
        frmShipInfo.ShowDialog()
        frmShipInfo.Dispose()
    End Sub

    Private Sub mnuShippingEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShippingEmail.Click
        ' Sends the schedule without opening the shipping dialog; the toolbar email button reaches
        ' the same call.
        frmShippingInformation.EmailSchedule(CurrentProject)
    End Sub

    Private Sub mnuRefProductOverview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefProductOverview.Click
        LaunchReferenceFile("DalvirixProdRange.pdf")
    End Sub

    Private Sub mnuRefWiringGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefWiringGuide.Click
        LaunchReferenceFile("Damp_Act_Wiring_Guide.pdf")
    End Sub

    Private Sub mnuRefMftOperationGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefMftOperationGuide.Click
        LaunchReferenceFile("MFT_Operation_Wiring.pdf")
    End Sub

    Private Sub mnuRefMasterFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefMasterFormat.Click
        LaunchReferenceFile("2015_Dalvirix_MasterFormat.doc")
    End Sub

    Private Sub mnuRefDamperApplicationsGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefDamperApplicationsGuide.Click
        LaunchReferenceFile("Damper_Applications_Guide.pdf")
    End Sub

    Private Sub mnuRefElectronicPneumaticActuation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefElectronicPneumaticActuation.Click
        LaunchReferenceFile("Electronic_vs_Pneumatic_Actuation.pdf")
    End Sub

    Private Sub mnuRefMountingMethodsGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefMountingMethodsGuide.Click
        LaunchReferenceFile("Mounting_Methods.pdf")
    End Sub

    Private Sub mnuRefValveApplicationsGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefValveApplicationsGuide.Click
        LaunchReferenceFile("Elec_Valve_Apps_Guide.pdf")
    End Sub

    Private Sub mnuRefValveSizingGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefValveSizingGuide.Click
        LaunchReferenceFile("Valve_Sizing.pdf")
    End Sub

    Private Sub mnuRefAnsiStandards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefAnsiStandards.Click
        LaunchReferenceFile("ANSI_FCI_Standards.pdf")
    End Sub

    Private Sub mnuRefWaterGuidelines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefWaterGuidelines.Click
        LaunchReferenceFile("Water_Guidelines.pdf")
    End Sub

    Private Sub mnuRefPivFlowVerification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefPivFlowVerification.Click
        LaunchReferenceFile("PIV_Flow_Verfication_Commissioning.pdf")
    End Sub

    Private Sub mnuRefRetrofitActuatorSizingGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefRetrofitActuatorSizingGuide.Click
        LaunchReferenceFile("Select_Actuator_Damper_Retrofit.pdf")
    End Sub

    Private Sub mnuRefValveRetrofitForms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefValveRetrofitForms.Click
        LaunchReferenceFile("ValveRetrofitForms.pdf")
    End Sub

    Private Sub LaunchReferenceFile(ByVal strFileName As String)
        ' Reference documents are looked up in the Resources\Reference folder under the
        ' application path. The second argument is passed as an empty string for every document.
        Aldenor.IO.SwFile.FileLaunch(DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Reference\" & strFileName, "")
    End Sub

    ''' <summary>
    ''' Visibility is recalculated each time the menu opens, so a region change takes effect the
    ''' next time the user opens the menu.
    ''' </summary>
    Private Sub mnuHelp_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.DropDownOpening
        Dim boolIsAM As Boolean
        ' Most help entries are shown only when the current region is AM. The About and terms
        ' items are not touched here, so they keep their designer visibility in every region.
        boolIsAM = (DalvirixGlobals.Current.Region = DalvirixRegion.AM)
        mnuHelpInstructions.Visible = boolIsAM
        mnuHelpTerminology.Visible = boolIsAM
        mnuHelpFirstSeperator.Visible = boolIsAM
        mnuHelpNonSpringNomenclature.Visible = boolIsAM
        mnuHelpEfsNomenclature.Visible = boolIsAM
        mnuHelpSecondSeperator.Visible = boolIsAM
        mnuHelpSpringNomenclature.Visible = boolIsAM
        mnuHelpEula.Visible = boolIsAM
        mnuHelpContactUs.Visible = boolIsAM

        ' The price-check tool appears only in developer mode, whatever the region.
        mnuHelpCheckPrice.Visible = DalvirixGlobals.Current.DeveloperMode
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        ' The Using block disposes the About dialog even if Initialize or ShowDialog throws.
        Using frm As New frmAbout
            frm.Initialize()
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub mnuHelpInstructions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpInstructions.Click
        LaunchHelpFile("SelectPro_Windows_Training_Presentation.pdf")
    End Sub

    Private Sub mnuHelpTermsAndConditions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpTermsAndConditions.Click
        LaunchHelpFile("Terms_and_Conditions_Warranty.pdf")
    End Sub

    Private Sub mnuHelpTerminology_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpTerminology.Click
        LaunchHelpFile("Terminology_SelectPro.pdf")
    End Sub

    Private Sub mnuHelpSpringNomenclature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpSpringNomenclature.Click
        LaunchHelpFile("Spring_Return_Nomenclature.pdf")
    End Sub

    Private Sub mnuHelpNonSpringNomenclature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpNonSpringNomenclature.Click
        LaunchHelpFile("ACT_Nomen_Non-Spring_Return.pdf")
    End Sub

    Private Sub mnuHelpEfsNomenclature_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpEfsNomenclature.Click
        LaunchHelpFile("EFS Nomenclature.pdf")
    End Sub

    Private Sub mnuHelpEula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpEula.Click
        LaunchHelpFile("Dalvirix EULA_Americas.pdf")
    End Sub

    Private Sub LaunchHelpFile(ByVal strFileName As String)
        ' Uses the same path pattern as LaunchReferenceFile, but with the Resources\Help folder in
        ' place of Resources\Reference.
        Aldenor.IO.SwFile.FileLaunch(DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Help\" & strFileName, "")
    End Sub

    Private Sub mnuHelpContactUs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContactUs.Click
        Dim frmContactUs As New frmContactUs
        frmContactUs.ShowDialog()
        frmContactUs.Dispose()
    End Sub

    Private Sub mnuHelpCheckPrice_Click(sender As System.Object, e As System.EventArgs) Handles mnuHelpCheckPrice.Click
        Dim frm As New frmCheckPrice
        ' Opened without a modal loop, so the main window stays usable while the price checker is
        ' open; a form shown this way is disposed by WinForms when it closes.
        frm.Show()
    End Sub

    ''' <summary>
    ''' Maps a module type to the selector control that is already held on the form.
    ''' PivEnergyModeling has an empty case and any other type falls to Case Else, so both return
    ''' Nothing. ChangePartSelection treats Nothing as "leave the current module in place".
    ''' </summary>
    Private Function GetPartSelectionControl(ByVal intPartSelectionType As DalvirixPartSelectionType) As DalvirixPartSelector
        Select Case intPartSelectionType
            Case DalvirixPartSelectionType.WaterAssembly
                Return WaterAssemblyPartSelector
            Case DalvirixPartSelectionType.DamperActuator
                Return DamperActuatorPartSelector
            Case DalvirixPartSelectionType.RetroFit
                Return DamperActuatorRetrofitPartSelector
            Case DalvirixPartSelectionType.PipingPackage
                Return PipingPackagePartSelector
            Case DalvirixPartSelectionType.QuickQuote
                Return QuicKQuoteSelector
            Case DalvirixPartSelectionType.Sensor
                Return SensorSelector
            Case DalvirixPartSelectionType.PivEnergyModeling
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Checking the menu item first raises its CheckedChanged handler, which places the
    ''' piping-package selector in the panel. Only then is the row handed to that selector, so the
    ''' configured row ends up in the visible module.
    ''' </summary>
    Public Sub ConfigureValvePipingPackage(sRow As ScheduleRow) Implements IValveSizerForm.ConfigureValvePipingPackage
        Me.mnuModulePipingPackage.Checked = True
        Me.PipingPackagePartSelector.ConfigureValvePipingPackage(sRow)
    End Sub

    ''' <summary>
    ''' Switches modules by checking the matching menu item and letting its CheckedChanged handler
    ''' do the work. If that item is already checked, setting Checked to True raises no event, so
    ''' the current selector is not reloaded.
    ''' </summary>
    Public Sub SetPartSelectionModule(intPartSelectionType As DalvirixPartSelectionType) Implements IValveSizerForm.SetPartSelectionModule
        Select Case intPartSelectionType
            Case DalvirixPartSelectionType.DamperActuator
                mnuModuleDamperActuator.Checked = True
            Case DalvirixPartSelectionType.PipingPackage
                mnuModulePipingPackage.Checked = True
            Case DalvirixPartSelectionType.RetroFit
                mnuModuleActuatorRetrofit.Checked = True
            Case DalvirixPartSelectionType.WaterAssembly
                mnuModulePartsWaterAssembly.Checked = True
            ' This module has no selector control. The water-assembly item is checked as a
            ' fallback, and the external page is then opened through the same handler as the menu
            ' click.
            Case DalvirixPartSelectionType.PivEnergyModeling
                mnuModulePartsWaterAssembly.Checked = True
                mnuModulePivEnergyModeling_Click(Nothing, Nothing)
            Case DalvirixPartSelectionType.QuickQuote
                mnuModuleQuickQuote.Checked = True
            Case DalvirixPartSelectionType.Sensor
                mnuModuleSensorSelector.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Replaces whatever control is hosted in the part-selection panel and resizes the split
    ''' container to fit the new control. For example, with a container height of 800 and a splitter
    ''' at 300, the schedule pane is 500; a 420-high selector then gives a container height of 920
    ''' with the splitter at 420, so the schedule keeps its 500.
    ''' </summary>
    Private Sub ChangePartSelection(ByVal intPartSelectionType As DalvirixPartSelectionType)
        Dim partCtrl As DalvirixPartSelector = GetPartSelectionControl(intPartSelectionType)
        If (partCtrl Is Nothing) Then Exit Sub 'Does and changes nothing.

        ' The schedule height must be read before the panel and splitter change, because both
        ' values it depends on are rewritten below.
        Dim intScheduleHeight As Integer
        ' Only the panel's collection is cleared; the selector objects live on in the form's
        ' fields and can be added back later.
        pnlPartSelection.Controls.Clear()
        ActivePartSelector = partCtrl
        ClearFormFilters()
        intScheduleHeight = scPartsAndSchedule.Height - scPartsAndSchedule.SplitterDistance
        pnlPartSelection.Height = partCtrl.Size.Height
        SwForm.HourglassOn(Me)
        ' Adding the control to the panel is the slow step, so the hourglass is shown only around
        ' this call.
        pnlPartSelection.Controls.Add(partCtrl) 'This is the spot that takes the longest to run in the module selection.
        SwForm.HourglassOff(Me)
        partCtrl.Dock = DockStyle.Fill
        scPartsAndSchedule.Height = partCtrl.Size.Height + intScheduleHeight
        scPartsAndSchedule.SplitterDistance = partCtrl.Size.Height
        ' The schedule is told which module is active only after the layout has settled, so it can
        ' adapt its view to that module.
        uctDalvirixSchedule.PartSelectionChanged(intPartSelectionType)
        pnlPartSelection.Select()
    End Sub

    Private Sub mnuPartsUncheckAll(ByVal mnuItemChecked As ToolStripMenuItem)

    End Sub

    ''' <summary>
    ''' As with the Help menu, visibility is recalculated on every open. Quick Quote needs both the
    ''' AM region and the alternate UI flag.
    ''' </summary>
    Private Sub mnuModule_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuModule.DropDownOpening
        Dim boolIsAM As Boolean
        boolIsAM = (DalvirixGlobals.Current.Region = DalvirixRegion.AM)
        mnuModulePipingPackage.Visible = boolIsAM
        mnuModuleActuatorRetrofit.Visible = boolIsAM
        mnuModulePivEnergyModeling.Visible = boolIsAM
        mnuModuleExportBuilder.Visible = boolIsAM
        mnuModuleQuickQuote.Visible = boolIsAM And DalvirixGlobals.Current.AltUI
    End Sub

    ''' <summary>
    ''' Makes the module items mutually exclusive. Unchecking the other items raises their
    ''' CheckedChanged handlers, but those handlers load a module only when the item is checked, and
    ''' this method acts only on a checked item, so there is no recursion. Every entry in the
    ''' drop-down is cast to ToolStripMenuItem.
    ''' </summary>
    Private Sub mnuPartsCheckChanged(ByVal mnuItemChecked As ToolStripMenuItem)
        If mnuItemChecked.Checked = True Then
            For Each mnuParts As ToolStripMenuItem In mnuModule.DropDownItems
                If mnuParts.Equals(mnuItemChecked) = False Then mnuParts.Checked = False
            Next
        End If
    End Sub


    Private Sub mnuPartsDamperActuator_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModuleDamperActuator.CheckedChanged
        mnuPartsCheckChanged(mnuModuleDamperActuator)
        If mnuModuleDamperActuator.Checked Then ChangePartSelection(DalvirixPartSelectionType.DamperActuator)
    End Sub

    Private Sub mnuPartsDamperActuatorRetrofit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModuleActuatorRetrofit.CheckedChanged
        mnuPartsCheckChanged(mnuModuleActuatorRetrofit)
        If mnuModuleActuatorRetrofit.Checked Then ChangePartSelection(DalvirixPartSelectionType.RetroFit)
    End Sub


    Private Sub mnuPartsWaterAssembly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModulePartsWaterAssembly.CheckedChanged
        mnuPartsCheckChanged(mnuModulePartsWaterAssembly)
        If mnuModulePartsWaterAssembly.Checked Then ChangePartSelection(DalvirixPartSelectionType.WaterAssembly)
    End Sub

    Private Sub mnuPartsPipingPackage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModulePipingPackage.CheckedChanged
        mnuPartsCheckChanged(mnuModulePipingPackage)
        If mnuModulePipingPackage.Checked Then ChangePartSelection(DalvirixPartSelectionType.PipingPackage)
    End Sub

    Private Sub mnuModulePivEnergyModeling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuModulePivEnergyModeling.Click
        ' Opens an external web page with the shell's default handler instead of loading a
        ' selector into the panel.
        System.Diagnostics.Process.Start("http://www.vendor.example/americas/sp_online.html ")
    End Sub

    Private Sub mnuQuickQuote_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles mnuModuleQuickQuote.CheckedChanged
        mnuPartsCheckChanged(mnuModuleQuickQuote)
        If mnuModuleQuickQuote.Checked Then ChangePartSelection(DalvirixPartSelectionType.QuickQuote)
    End Sub

    Private Sub mnuSensorSelector_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles mnuModuleSensorSelector.CheckedChanged
        mnuPartsCheckChanged(mnuModuleSensorSelector)
        If mnuModuleSensorSelector.Checked Then ChangePartSelection(DalvirixPartSelectionType.Sensor)
    End Sub


    ''' <summary>
    ''' Totals the Flow column over every row of the water schedule grid. Each grid row is wrapped
    ''' in a ScheduleRow so its Flow value can be read as an integer, with zeros passed as the other
    ''' two arguments of GetIntegerValue. For example, rows with flows 5 and 12 give 17.
    ''' </summary>
    Private Function SumWaterFlow() As Integer
        Dim intFlowTotal As Integer = 0
        Dim sRow As ScheduleRow
        For Each dgvRow As DataGridViewRow In uctDalvirixSchedule.dgvScheduleWater.Rows
            sRow = New ScheduleRow(dgvRow)
            intFlowTotal += sRow.Row.GetIntegerValue("Flow", 0, 0)
        Next
        Return intFlowTotal
    End Function


#Region "Exports"
    ''' <summary>
    ''' The hourglass covers only Initialize, which does the slow preparation work; it is turned off
    ''' before the modal dialog opens.
    ''' </summary>
    Private Sub mnuModuleExportBuilder_Click(sender As Object, e As System.EventArgs) Handles mnuModuleExportBuilder.Click
        Dim frmExportBuilder As New frmExportBuilder
        SwForm.HourglassOn(Me)
        frmExportBuilder.Initialize()
        SwForm.HourglassOff(Me)
        frmExportBuilder.ShowDialog()
        frmExportBuilder.Dispose()
    End Sub
#End Region

    ' ***** PROCEDURES FOR TOOLS FUNCTIONS LOCATED ON THE CENTER PANEL *****
    Private Sub ScreenSelectionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' Shows the module chooser and then displays the chosen module type's name in a message
        ' box. It changes no module, and no Handles clause wires it to an event here.
        Dim frmModuleSelectionLarge As New frmModuleSelection
        frmModuleSelectionLarge.ShowDialog()
        DalvirixMessageBox.ShowMessage(frmModuleSelectionLarge.PartSelectionType.ToString)
    End Sub

#Region "Form Handlers"

    Private Sub lnkProjectInformation_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkProjectInformation.LinkClicked
        Dim frmCustomerInfo As New frmCustomerInformation
        frmCustomerInfo.InitializeForProject(CurrentProject)
        frmCustomerInfo.ShowDialog()
        frmCustomerInfo.Dispose()
        UpdateDiscountMultipliers()
    End Sub

    ''' <summary>
    ''' The FormClosing event is cancelled exactly when CheckSaveOnClose returns True.
    ''' </summary>
    Private Sub frmValveSizer_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        e.Cancel = CheckSaveOnClose()
    End Sub

    ''' <summary>
    ''' Returns True when the close should be cancelled. Cancel always blocks the close. Yes saves,
    ''' to the stored path when the Save menu item is enabled and a path exists, otherwise through
    ''' Save As; a failed or aborted save also blocks the close. No returns False and the window
    ''' closes without saving.
    ''' </summary>
    Private Function CheckSaveOnClose() As Boolean
        Dim result As System.Windows.Forms.DialogResult
        Dim strMessage As String
        strMessage = DalvirixTextTranslations.GetText("msgConfirmSave", "")
        result = SwMessageBox.ShowConfirmMessage(strMessage, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If result = System.Windows.Forms.DialogResult.Cancel Then
            Return True
        ElseIf result = System.Windows.Forms.DialogResult.Yes Then
            If mnuFileSave.Enabled AndAlso DalvirixGlobals.Current.SaveAsFullPath <> String.Empty Then
                If SaveFile(False) = False Then Return True
            Else
                If SaveAsFile(False) = False Then Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Snaps the splitter back so the top pane matches the part-selection panel while the schedule
    ''' pane keeps its current height; it uses the same arithmetic as ChangePartSelection. No
    ''' Handles clause wires it here.
    ''' </summary>
    Private Sub scPartsAndSchedule_SplitterMoved(sender As System.Object, e As System.Windows.Forms.SplitterEventArgs)
        Dim intScheduleHeight As Integer = scPartsAndSchedule.Height - scPartsAndSchedule.SplitterDistance
        scPartsAndSchedule.Height = pnlPartSelection.Size.Height + intScheduleHeight
        scPartsAndSchedule.SplitterDistance = pnlPartSelection.Size.Height
    End Sub

    Private Sub btnSaveFile_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveFile.Click
        ' Saves straight to the stored path when one exists; otherwise it falls back to Save As,
        ' which asks the user for a path.
        If DalvirixGlobals.Current.SaveAsFullPath <> String.Empty Then
            SaveFile(False)

        Else
            SaveAsFile(False)
        End If
    End Sub

    Private Sub btnSaveExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveExcel.Click
        mnuFileExportToExcel_Click(sender, e)
    End Sub

    Private Sub btnSavePdf_Click(sender As System.Object, e As System.EventArgs) Handles btnSavePdf.Click
        ' Goes straight to ExportToExcel with the flag set to True, rather than through the Excel
        ' menu handler that the Excel button uses.
        ExportToExcel(True)
    End Sub

    Private Sub btnSaveBel_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveBel.Click
        ' Works like the normal save button, but it checks the separate web-shop save path and
        ' passes True to the save methods.
        If DalvirixGlobals.Current.SaveAsWebShopFile <> String.Empty Then
            SaveFile(True)
        Else
            SaveAsFile(True)
        End If
    End Sub

    Private Sub btnSaveSap_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveSap.Click

    End Sub

    Private Sub btnSendEmail_Click(sender As System.Object, e As System.EventArgs) Handles btnSendEmail.Click
        mnuShippingEmail_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shows the module chooser at DPI scaling and then replays the user's choice as a click on the
    ''' matching menu item, so the chosen module loads through the same path as a manual menu
    ''' selection. SmartShop maps to the export builder, and a type with no case closes the dialog
    ''' without any change.
    ''' </summary>
    Private Sub pbHome_Click(sender As System.Object, e As System.EventArgs) Handles pbHome.Click
        Dim activeModules As New frmModuleSelectionV2
        activeModules.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        activeModules.Initialize()
        activeModules.ShowDialog()

        Select Case activeModules.PartSelectionType
            Case DalvirixPartSelectionType.DamperActuator
                mnuModuleDamperActuator.PerformClick()
            Case DalvirixPartSelectionType.PipingPackage
                mnuModulePipingPackage.PerformClick()
            Case DalvirixPartSelectionType.SmartShop
                mnuModuleExportBuilder.PerformClick()
            Case DalvirixPartSelectionType.PivEnergyModeling
                mnuModulePivEnergyModeling.PerformClick()
            Case DalvirixPartSelectionType.QuickQuote
                mnuModuleQuickQuote.PerformClick()
            Case DalvirixPartSelectionType.RetroFit
                mnuModuleActuatorRetrofit.PerformClick()
            Case DalvirixPartSelectionType.WaterAssembly
                mnuModulePartsWaterAssembly.PerformClick()
            Case DalvirixPartSelectionType.Sensor
                mnuModuleSensorSelector.PerformClick()
            Case Else
                activeModules.Close()
        End Select
        activeModules.Close()
        activeModules.Dispose()

    End Sub

    ''' <summary>
    ''' Packs every media file that the schedule links to into a single zip in the media folder. The
    ''' zip is named after the project name, or _Default when the name is blank. Schedule errors and
    ''' failures to create, add to or delete from the zip abort the run to HandleError. A download
    ''' that fails only records the file name, and the loop carries on with the next link.
    ''' </summary>
    Private Sub btnMediaDownload_Click(sender As System.Object, e As System.EventArgs) Handles btnMediaDownload.Click
        Dim strErrorMessage As String = String.Empty

        ' A non-empty result means at least one schedule check failed; the message is shown and no
        ' zip is created.
        strErrorMessage = CheckForEmptySchedules()
        If (strErrorMessage <> String.Empty) Then GoTo HandleError

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim strZipFileName As String = "_Default"
        Dim external_links = uctDalvirixSchedule.MediaToDownload()

        Dim zip As New SwZipFile
        If (txtProjectName.Text <> "") Then
            strZipFileName = txtProjectName.Text
        End If

        ' The archive is created before any download, so a failure to create it stops the run
        ' before any network traffic.
        strErrorMessage = zip.ZipCreate(DalvirixGlobals.Current.MediaFilesFolder + strZipFileName + ".zip")
        If (strErrorMessage <> String.Empty) Then GoTo HandleError
        Dim lstFilesNotDowloaded = New List(Of String)
        For Each line In external_links
            Dim boolSuccess As Boolean
            Dim strLocalFile As String
            Dim strFileName As String
            Dim strFile As String
            Dim webRequestParms As SwWebRequestParameters
            strFile = line
            ' The local name is the text after the last slash of the link, so two links that end
            ' in the same name write to the same local file.
            strFileName = Types.SwString.StrRightAfterLastString(strFile, "/", "")
            strLocalFile = DalvirixGlobals.Current.MediaFilesFolder + strFileName
            webRequestParms = New SwWebRequestParameters(strFile, String.Empty, String.Empty, 30000, strLocalFile, Nothing)
            boolSuccess = SwWebRequest.MakeWebRequestToBinaryFile(webRequestParms, strErrorMessage)
            If (boolSuccess = False) Then
                ' A failed download whose link yields no file name is left out of the failure
                ' list, so it is never reported to the user.
                If (strFileName <> String.Empty) Then lstFilesNotDowloaded.Add(strFileName)
            Else
                'We downloaded the file successfully.  Going to zip it!
                strErrorMessage = zip.ZipAddFile(strLocalFile, False)
                If strErrorMessage <> String.Empty Then
                    GoTo HandleError
                End If
                ' Each local copy is deleted as soon as it has been added to the zip, so after the
                ' loop only the zip is left in the media folder.
                IO.SwFile.FileDelete(strLocalFile, False, strErrorMessage)
                If strErrorMessage <> String.Empty Then
                    GoTo HandleError
                End If
            End If
        Next
        System.Windows.Forms.Cursor.Current = Cursors.Default
        'Apparently everything works as expected.  Now ask to open Download directory.

        Dim strTemp As String = String.Empty
        ' Joins the failed names with commas: for a.pdf and b.pdf, strTemp becomes "a.pdf, b.pdf".
        If lstFilesNotDowloaded.Count > 0 Then
            For Each var In lstFilesNotDowloaded
                If strTemp = String.Empty Then
                    strTemp = var
                Else
                    strTemp = strTemp & ", " & var
                End If
            Next
        End If

        ' The error variable is reused here to build the confirmation text; it shows the zip's
        ' full path, plus the list of failed files when there are any.
        strErrorMessage = DalvirixTextTranslations.GetText("msgZipped1", "") & vbCrLf & vbCrLf + DalvirixGlobals.Current.MediaFilesFolder & strZipFileName & ".zip"
        If strTemp <> String.Empty Then
            strErrorMessage = strErrorMessage & vbCrLf & vbCrLf & "Unable to download the following files:" & vbCrLf & strTemp & vbCrLf & vbCrLf & DalvirixTextTranslations.GetText("msgZipped2", "")
        Else
            strErrorMessage = strErrorMessage & vbCrLf & vbCrLf & DalvirixTextTranslations.GetText("msgZipped2", "")
        End If
        ' If the user answers Yes, the media folder is opened in the shell.
        If SwMessageBox.ShowConfirmMessage(strErrorMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then Process.Start(DalvirixGlobals.Current.MediaFilesFolder)

        Exit Sub
' Shared exit for every aborted step; it restores the cursor, because the wait cursor may still be
' set when the jump happens.
HandleError:
        Cursor.Current = Cursors.Default
        SwMessageBox.ShowMessage(strErrorMessage)
        Exit Sub
    End Sub

#End Region 'Form Handlers

End Class

''' <summary>
''' Contract through which other code drives the sizer window: layout and grid-format helpers,
''' schedule-row editing, module switching, project metadata, the schedule control and the previous
''' water units.
''' </summary>
Public Interface IValveSizerForm
    Sub SetControlsVisible(ByVal controls() As Control, ByVal boolVisible As Boolean)
    Sub FormatDataGridView(ByVal dgv As DataGridView)
    Sub AdjustControlPositioning(ByVal ctlLeft As Control, ByVal ctlRight As Control)

    Sub CancelEditScheduleRow()

    Sub ConfigureValvePipingPackage(ByVal sRow As ScheduleRow)
    Sub EditScheduleRow(ByVal sRow As ScheduleRow)

    Sub SetPartSelectionModule(ByVal intPartSelectionType As Aldenor.Dalvirix.DalvirixPartSelectionType)

    Property ProjectName As String

    Property ProjectReference As String

    Property ProjectCreatedBy As String

    Property DalvirixSchedule As uctDalvirixSchedule

    Property PreviousWaterUnits As FlowWaterUnits.Units

    ''' <summary>
    ''' Read-only and typed as Object, so a caller must cast the value before using any selector
    ''' members.
    ''' </summary>
    ReadOnly Property WaterAssemblyPartSelector As Object
End Interface
