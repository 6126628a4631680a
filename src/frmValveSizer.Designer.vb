<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmValveSizer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmValveSizer))
        Me.lblProjectReference = New System.Windows.Forms.Label()
        Me.txtProjectReference = New System.Windows.Forms.TextBox()
        Me.txtProjectName = New System.Windows.Forms.TextBox()
        Me.lblProjectName = New System.Windows.Forms.Label()
        Me.txtProjectCreatedBy = New System.Windows.Forms.TextBox()
        Me.lblProjectCreatedBy = New System.Windows.Forms.Label()
        Me.mnuStripParent = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExportToExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileDownloadPdfs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintAllPdfs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModule = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModulePartsWaterAssembly = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleDamperActuator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleActuatorRetrofit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModulePipingPackage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModulePivEnergyModeling = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleExportBuilder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleSensorSelector = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomerInformation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomerScheduleInformation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShippingInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShippingEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExtrasCalculationUnits = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExtrasLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExtrasOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpEuSelectProManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpInstructions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTerminology = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpFirstSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpSpringNomenclature = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpNonSpringNomenclature = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpEfsNomenclature = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpValveSizingRules = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSecondSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpEula = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContactUs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSteamCalculation = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestFunctionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlPartSelection = New System.Windows.Forms.Panel()
        Me.pnlPartAndScheduleHolder = New System.Windows.Forms.Panel()
        Me.scPartsAndSchedule = New System.Windows.Forms.SplitContainer()
        Me.uctDalvirixSchedule = New Aldenor.Dalvirix.uctDalvirixSchedule()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DalvirixDataGridViewColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DalvirixDataGridViewColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DalvirixDataGridViewColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DalvirixDataGridViewColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DalvirixDataGridViewColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DalvirixDataGridViewColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DalvirixDataGridViewColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DalvirixDataGridViewColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuStripParent.SuspendLayout()
        Me.pnlPartAndScheduleHolder.SuspendLayout()
        Me.scPartsAndSchedule.Panel2.SuspendLayout()
        Me.scPartsAndSchedule.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblProjectReference
        '
        Me.lblProjectReference.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblProjectReference.Location = New System.Drawing.Point(127, 26)
        Me.lblProjectReference.Name = "lblProjectReference"
        Me.lblProjectReference.Size = New System.Drawing.Size(166, 16)
        Me.lblProjectReference.TabIndex = 0
        Me.lblProjectReference.Text = "Project Reference:"
        Me.lblProjectReference.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtProjectReference
        '
        Me.txtProjectReference.Location = New System.Drawing.Point(299, 25)
        Me.txtProjectReference.Name = "txtProjectReference"
        Me.txtProjectReference.Size = New System.Drawing.Size(120, 20)
        Me.txtProjectReference.TabIndex = 1
        '
        'txtProjectName
        '
        Me.txtProjectName.Location = New System.Drawing.Point(575, 25)
        Me.txtProjectName.Name = "txtProjectName"
        Me.txtProjectName.Size = New System.Drawing.Size(117, 20)
        Me.txtProjectName.TabIndex = 3
        '
        'lblProjectName
        '
        Me.lblProjectName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblProjectName.Location = New System.Drawing.Point(425, 26)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.Size = New System.Drawing.Size(144, 16)
        Me.lblProjectName.TabIndex = 2
        Me.lblProjectName.Text = "Project Name:"
        Me.lblProjectName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtProjectCreatedBy
        '
        Me.txtProjectCreatedBy.Location = New System.Drawing.Point(881, 25)
        Me.txtProjectCreatedBy.Name = "txtProjectCreatedBy"
        Me.txtProjectCreatedBy.Size = New System.Drawing.Size(115, 20)
        Me.txtProjectCreatedBy.TabIndex = 5
        '
        'lblProjectCreatedBy
        '
        Me.lblProjectCreatedBy.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblProjectCreatedBy.Location = New System.Drawing.Point(712, 26)
        Me.lblProjectCreatedBy.Name = "lblProjectCreatedBy"
        Me.lblProjectCreatedBy.Size = New System.Drawing.Size(163, 16)
        Me.lblProjectCreatedBy.TabIndex = 4
        Me.lblProjectCreatedBy.Text = "Created By:"
        Me.lblProjectCreatedBy.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'mnuStripParent
        '
        Me.mnuStripParent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mnuStripParent.AutoSize = False
        Me.mnuStripParent.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuStripParent.Dock = System.Windows.Forms.DockStyle.None
        Me.mnuStripParent.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.mnuStripParent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuModule, Me.mnuCustomer, Me.mnuHelp})
        Me.mnuStripParent.Location = New System.Drawing.Point(9, 59)
        Me.mnuStripParent.Name = "mnuStripParent"
        Me.mnuStripParent.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.mnuStripParent.Size = New System.Drawing.Size(1227, 30)
        Me.mnuStripParent.TabIndex = 34
        Me.mnuStripParent.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.ToolStripMenuItem1, Me.mnuFileSave, Me.mnuFileSaveAs, Me.ToolStripMenuItem2, Me.mnuFileExportToExcel, Me.ToolStripMenuItem3, Me.mnuFileDownloadPdfs, Me.ToolStripSeparator2, Me.mnuFilePrint, Me.mnuFilePrintAllPdfs, Me.ToolStripMenuItem4, Me.mnuFileExit})
        Me.mnuFile.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.mnuFile.ForeColor = System.Drawing.Color.White
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(36, 26)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileNew.Text = "&New..."
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileOpen.Text = "&Open..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(167, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileSave.Text = "&Save..."
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileSaveAs.Text = "Save &As..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(167, 6)
        '
        'mnuFileExportToExcel
        '
        Me.mnuFileExportToExcel.Name = "mnuFileExportToExcel"
        Me.mnuFileExportToExcel.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileExportToExcel.Text = "Export to &Excel..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(167, 6)
        '
        'mnuFileDownloadPdfs
        '
        Me.mnuFileDownloadPdfs.Name = "mnuFileDownloadPdfs"
        Me.mnuFileDownloadPdfs.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileDownloadPdfs.Text = "&Download Pdfs..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(167, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(170, 22)
        Me.mnuFilePrint.Text = "&Print..."
        '
        'mnuFilePrintAllPdfs
        '
        Me.mnuFilePrintAllPdfs.Name = "mnuFilePrintAllPdfs"
        Me.mnuFilePrintAllPdfs.Size = New System.Drawing.Size(170, 22)
        Me.mnuFilePrintAllPdfs.Text = "Print All PDFs..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(167, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuModule
        '
        Me.mnuModule.CheckOnClick = True
        Me.mnuModule.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModulePartsWaterAssembly, Me.mnuModuleDamperActuator, Me.mnuModuleActuatorRetrofit, Me.mnuModulePipingPackage, Me.mnuModulePivEnergyModeling, Me.mnuModuleExportBuilder, Me.mnuModuleSensorSelector})
        Me.mnuModule.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.mnuModule.ForeColor = System.Drawing.Color.White
        Me.mnuModule.Name = "mnuModule"
        Me.mnuModule.Size = New System.Drawing.Size(58, 26)
        Me.mnuModule.Text = "Module"
        '
        'mnuModulePartsWaterAssembly
        '
        Me.mnuModulePartsWaterAssembly.CheckOnClick = True
        Me.mnuModulePartsWaterAssembly.Name = "mnuModulePartsWaterAssembly"
        Me.mnuModulePartsWaterAssembly.Size = New System.Drawing.Size(222, 22)
        Me.mnuModulePartsWaterAssembly.Text = "Valve Assembly Selection"
        '
        'mnuModuleDamperActuator
        '
        Me.mnuModuleDamperActuator.CheckOnClick = True
        Me.mnuModuleDamperActuator.Name = "mnuModuleDamperActuator"
        Me.mnuModuleDamperActuator.Size = New System.Drawing.Size(222, 22)
        Me.mnuModuleDamperActuator.Text = "Damper Actuator Selection"
        '
        'mnuModuleActuatorRetrofit
        '
        Me.mnuModuleActuatorRetrofit.CheckOnClick = True
        Me.mnuModuleActuatorRetrofit.Name = "mnuModuleActuatorRetrofit"
        Me.mnuModuleActuatorRetrofit.Size = New System.Drawing.Size(222, 22)
        Me.mnuModuleActuatorRetrofit.Text = "Retrofit Solutions"
        '
        'mnuModulePipingPackage
        '
        Me.mnuModulePipingPackage.CheckOnClick = True
        Me.mnuModulePipingPackage.Name = "mnuModulePipingPackage"
        Me.mnuModulePipingPackage.Size = New System.Drawing.Size(222, 22)
        Me.mnuModulePipingPackage.Text = "Piping Package Selection"
        '
        'mnuModulePivEnergyModeling
        '
        Me.mnuModulePivEnergyModeling.Name = "mnuModulePivEnergyModeling"
        Me.mnuModulePivEnergyModeling.Size = New System.Drawing.Size(222, 22)
        Me.mnuModulePivEnergyModeling.Text = "PIV Energy Modeling"
        '
        'mnuModuleExportBuilder
        '
        Me.mnuModuleExportBuilder.Name = "mnuModuleExportBuilder"
        Me.mnuModuleExportBuilder.Size = New System.Drawing.Size(222, 22)
        Me.mnuModuleExportBuilder.Text = "Export Builder"
        '
        'mnuModuleSensorSelector
        '
        Me.mnuModuleSensorSelector.CheckOnClick = True
        Me.mnuModuleSensorSelector.Name = "mnuModuleSensorSelector"
        Me.mnuModuleSensorSelector.Size = New System.Drawing.Size(222, 22)
        Me.mnuModuleSensorSelector.Text = "Sensor Selection"
        '
        'mnuCustomer
        '
        Me.mnuCustomer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCustomerInformation, Me.mnuCustomerScheduleInformation, Me.mnuShippingInfo, Me.mnuShippingEmail, Me.ToolStripSeparator1, Me.mnuExtrasCalculationUnits, Me.mnuExtrasLanguage, Me.mnuExtrasOptions})
        Me.mnuCustomer.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.mnuCustomer.ForeColor = System.Drawing.Color.White
        Me.mnuCustomer.Name = "mnuCustomer"
        Me.mnuCustomer.Size = New System.Drawing.Size(84, 26)
        Me.mnuCustomer.Text = "My Account"
        '
        'mnuCustomerInformation
        '
        Me.mnuCustomerInformation.Name = "mnuCustomerInformation"
        Me.mnuCustomerInformation.Size = New System.Drawing.Size(284, 22)
        Me.mnuCustomerInformation.Text = "Edit My Customer Information..."
        '
        'mnuCustomerScheduleInformation
        '
        Me.mnuCustomerScheduleInformation.Name = "mnuCustomerScheduleInformation"
        Me.mnuCustomerScheduleInformation.Size = New System.Drawing.Size(284, 22)
        Me.mnuCustomerScheduleInformation.Text = "Edit Schedule Customer Information..."
        '
        'mnuShippingInfo
        '
        Me.mnuShippingInfo.Name = "mnuShippingInfo"
        Me.mnuShippingInfo.Size = New System.Drawing.Size(284, 22)
        Me.mnuShippingInfo.Text = "Edit My Shipping Info..."
        '
        'mnuShippingEmail
        '
        Me.mnuShippingEmail.Name = "mnuShippingEmail"
        Me.mnuShippingEmail.Size = New System.Drawing.Size(284, 22)
        Me.mnuShippingEmail.Text = "Email for Quotation Request"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(281, 6)
        '
        'mnuExtrasCalculationUnits
        '
        Me.mnuExtrasCalculationUnits.Name = "mnuExtrasCalculationUnits"
        Me.mnuExtrasCalculationUnits.Size = New System.Drawing.Size(284, 22)
        Me.mnuExtrasCalculationUnits.Text = "Change Calculation &Units..."
        '
        'mnuExtrasLanguage
        '
        Me.mnuExtrasLanguage.Name = "mnuExtrasLanguage"
        Me.mnuExtrasLanguage.Size = New System.Drawing.Size(284, 22)
        Me.mnuExtrasLanguage.Text = "Change &Language..."
        '
        'mnuExtrasOptions
        '
        Me.mnuExtrasOptions.Name = "mnuExtrasOptions"
        Me.mnuExtrasOptions.Size = New System.Drawing.Size(284, 22)
        Me.mnuExtrasOptions.Text = "&Options..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpEuSelectProManual, Me.mnuHelpInstructions, Me.mnuHelpTerminology, Me.mnuHelpFirstSeperator, Me.mnuHelpSpringNomenclature, Me.mnuHelpNonSpringNomenclature, Me.mnuHelpEfsNomenclature, Me.mnuHelpValveSizingRules, Me.mnuHelpSecondSeperator, Me.mnuHelpEula, Me.mnuHelpContactUs, Me.mnuHelpAbout, Me.mnuHelpSteamCalculation, Me.TestFunctionToolStripMenuItem})
        Me.mnuHelp.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.mnuHelp.ForeColor = System.Drawing.Color.White
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(43, 26)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpEuSelectProManual
        '
        Me.mnuHelpEuSelectProManual.Name = "mnuHelpEuSelectProManual"
        Me.mnuHelpEuSelectProManual.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpEuSelectProManual.Text = "Dalvirix SelectPro Manual"
        '
        'mnuHelpInstructions
        '
        Me.mnuHelpInstructions.Name = "mnuHelpInstructions"
        Me.mnuHelpInstructions.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpInstructions.Text = "SelectPro &Instructions..."
        '
        'mnuHelpTerminology
        '
        Me.mnuHelpTerminology.Name = "mnuHelpTerminology"
        Me.mnuHelpTerminology.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpTerminology.Text = "&Terminology..."
        '
        'mnuHelpFirstSeperator
        '
        Me.mnuHelpFirstSeperator.Name = "mnuHelpFirstSeperator"
        Me.mnuHelpFirstSeperator.Size = New System.Drawing.Size(264, 6)
        '
        'mnuHelpSpringNomenclature
        '
        Me.mnuHelpSpringNomenclature.Name = "mnuHelpSpringNomenclature"
        Me.mnuHelpSpringNomenclature.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpSpringNomenclature.Text = "&Spring Return Nomenclature..."
        '
        'mnuHelpNonSpringNomenclature
        '
        Me.mnuHelpNonSpringNomenclature.Name = "mnuHelpNonSpringNomenclature"
        Me.mnuHelpNonSpringNomenclature.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpNonSpringNomenclature.Text = "&Non-Spring Return Nomenclature..."
        '
        'mnuHelpEfsNomenclature
        '
        Me.mnuHelpEfsNomenclature.Name = "mnuHelpEfsNomenclature"
        Me.mnuHelpEfsNomenclature.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpEfsNomenclature.Text = "&Electronic Fail Safe Nomenclature..."
        '
        'mnuHelpValveSizingRules
        '
        Me.mnuHelpValveSizingRules.Name = "mnuHelpValveSizingRules"
        Me.mnuHelpValveSizingRules.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpValveSizingRules.Text = "&Valve Sizing Rules..."
        '
        'mnuHelpSecondSeperator
        '
        Me.mnuHelpSecondSeperator.Name = "mnuHelpSecondSeperator"
        Me.mnuHelpSecondSeperator.Size = New System.Drawing.Size(264, 6)
        '
        'mnuHelpEula
        '
        Me.mnuHelpEula.Name = "mnuHelpEula"
        Me.mnuHelpEula.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpEula.Text = "End User License Agreement..."
        '
        'mnuHelpContactUs
        '
        Me.mnuHelpContactUs.Name = "mnuHelpContactUs"
        Me.mnuHelpContactUs.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpContactUs.Text = "&Contact Us..."
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpAbout.Text = "&About..."
        '
        'mnuHelpSteamCalculation
        '
        Me.mnuHelpSteamCalculation.Name = "mnuHelpSteamCalculation"
        Me.mnuHelpSteamCalculation.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpSteamCalculation.Text = "Steam Calculation..."
        '
        'TestFunctionToolStripMenuItem
        '
        Me.TestFunctionToolStripMenuItem.Name = "TestFunctionToolStripMenuItem"
        Me.TestFunctionToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.TestFunctionToolStripMenuItem.Text = "Test Function"
        Me.TestFunctionToolStripMenuItem.Visible = False
        '
        'pnlPartSelection
        '
        Me.pnlPartSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlPartSelection.Location = New System.Drawing.Point(2, 3)
        Me.pnlPartSelection.Name = "pnlPartSelection"
        Me.pnlPartSelection.Size = New System.Drawing.Size(1226, 315)
        Me.pnlPartSelection.TabIndex = 41
        '
        'pnlPartAndScheduleHolder
        '
        Me.pnlPartAndScheduleHolder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPartAndScheduleHolder.AutoScroll = True
        Me.pnlPartAndScheduleHolder.Controls.Add(Me.pnlPartSelection)
        Me.pnlPartAndScheduleHolder.Controls.Add(Me.scPartsAndSchedule)
        Me.pnlPartAndScheduleHolder.Location = New System.Drawing.Point(10, 93)
        Me.pnlPartAndScheduleHolder.Name = "pnlPartAndScheduleHolder"
        Me.pnlPartAndScheduleHolder.Size = New System.Drawing.Size(1228, 651)
        Me.pnlPartAndScheduleHolder.TabIndex = 42
        '
        'scPartsAndSchedule
        '
        Me.scPartsAndSchedule.IsSplitterFixed = True
        Me.scPartsAndSchedule.Location = New System.Drawing.Point(2, 24)
        Me.scPartsAndSchedule.MinimumSize = New System.Drawing.Size(1225, 0)
        Me.scPartsAndSchedule.Name = "scPartsAndSchedule"
        Me.scPartsAndSchedule.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scPartsAndSchedule.Panel2
        '
        Me.scPartsAndSchedule.Panel2.Controls.Add(Me.uctDalvirixSchedule)
        Me.scPartsAndSchedule.Size = New System.Drawing.Size(1225, 556)
        Me.scPartsAndSchedule.SplitterDistance = 278
        Me.scPartsAndSchedule.TabIndex = 42
        '
        'uctDalvirixSchedule
        '
        Me.uctDalvirixSchedule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctDalvirixSchedule.AutoScroll = True
        Me.uctDalvirixSchedule.BackColor = System.Drawing.Color.White
        Me.uctDalvirixSchedule.DataManager = Nothing
        Me.uctDalvirixSchedule.IgnoreDatabinding = False
        Me.uctDalvirixSchedule.Location = New System.Drawing.Point(0, 0)
        Me.uctDalvirixSchedule.Name = "uctDalvirixSchedule"
        Me.uctDalvirixSchedule.SelectedRow = Nothing
        Me.uctDalvirixSchedule.Size = New System.Drawing.Size(1200, 271)
        Me.uctDalvirixSchedule.TabIndex = 39
        Me.uctDalvirixSchedule.ValveSizer = Nothing
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(15, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(106, 42)
        Me.PictureBox1.TabIndex = 42
        Me.PictureBox1.TabStop = False
        '
        'DalvirixDataGridViewColumn1
        '
        Me.DalvirixDataGridViewColumn1.DataPropertyName = "MfgPartNumber"
        Me.DalvirixDataGridViewColumn1.HeaderText = "Part Number"
        Me.DalvirixDataGridViewColumn1.Name = "DalvirixDataGridViewColumn1"
        Me.DalvirixDataGridViewColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DalvirixDataGridViewColumn1.Width = 72
        '
        'DalvirixDataGridViewColumn2
        '
        Me.DalvirixDataGridViewColumn2.DataPropertyName = "ValveBodyStyleText"
        Me.DalvirixDataGridViewColumn2.HeaderText = "Valve Type"
        Me.DalvirixDataGridViewColumn2.Name = "DalvirixDataGridViewColumn2"
        Me.DalvirixDataGridViewColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DalvirixDataGridViewColumn2.Width = 67
        '
        'DalvirixDataGridViewColumn3
        '
        Me.DalvirixDataGridViewColumn3.DataPropertyName = "ValvePatternText"
        Me.DalvirixDataGridViewColumn3.HeaderText = "Pattern"
        Me.DalvirixDataGridViewColumn3.Name = "DalvirixDataGridViewColumn3"
        Me.DalvirixDataGridViewColumn3.Width = 47
        '
        'DalvirixDataGridViewColumn4
        '
        Me.DalvirixDataGridViewColumn4.DataPropertyName = "ValveBodyRatingText"
        Me.DalvirixDataGridViewColumn4.HeaderText = "PN / Ps"
        Me.DalvirixDataGridViewColumn4.Name = "DalvirixDataGridViewColumn4"
        Me.DalvirixDataGridViewColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DalvirixDataGridViewColumn4.Width = 51
        '
        'DalvirixDataGridViewColumn5
        '
        Me.DalvirixDataGridViewColumn5.DataPropertyName = "ValveMaxTempText"
        Me.DalvirixDataGridViewColumn5.HeaderText = "MaxTemp"
        Me.DalvirixDataGridViewColumn5.Name = "DalvirixDataGridViewColumn5"
        Me.DalvirixDataGridViewColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DalvirixDataGridViewColumn5.Width = 60
        '
        'DalvirixDataGridViewColumn6
        '
        Me.DalvirixDataGridViewColumn6.DataPropertyName = "ValveBodyTrimText"
        Me.DalvirixDataGridViewColumn6.HeaderText = "Trim"
        Me.DalvirixDataGridViewColumn6.Name = "DalvirixDataGridViewColumn6"
        Me.DalvirixDataGridViewColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DalvirixDataGridViewColumn6.Width = 33
        '
        'DalvirixDataGridViewColumn7
        '
        Me.DalvirixDataGridViewColumn7.DataPropertyName = "ValveCvRating"
        Me.DalvirixDataGridViewColumn7.HeaderText = "Cv"
        Me.DalvirixDataGridViewColumn7.MinimumWidth = 40
        Me.DalvirixDataGridViewColumn7.Name = "DalvirixDataGridViewColumn7"
        Me.DalvirixDataGridViewColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DalvirixDataGridViewColumn7.Width = 40
        '
        'DalvirixDataGridViewColumn8
        '
        Me.DalvirixDataGridViewColumn8.DataPropertyName = "ValveBodySizeText"
        Me.DalvirixDataGridViewColumn8.HeaderText = "Body Size"
        Me.DalvirixDataGridViewColumn8.MinimumWidth = 40
        Me.DalvirixDataGridViewColumn8.Name = "DalvirixDataGridViewColumn8"
        Me.DalvirixDataGridViewColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DalvirixDataGridViewColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "MfgPartNumber"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Part Number"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 40
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 91
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "ActuatorSignalText"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Control"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 65
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ActuatorDatasheet"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Datasheet"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 81
        '
        'frmValveSizer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1244, 756)
        Me.Controls.Add(Me.pnlPartAndScheduleHolder)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.mnuStripParent)
        Me.Controls.Add(Me.txtProjectCreatedBy)
        Me.Controls.Add(Me.lblProjectCreatedBy)
        Me.Controls.Add(Me.txtProjectName)
        Me.Controls.Add(Me.lblProjectName)
        Me.Controls.Add(Me.txtProjectReference)
        Me.Controls.Add(Me.lblProjectReference)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1026, 780)
        Me.Name = "frmValveSizer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvirix SelectPro™"
        Me.mnuStripParent.ResumeLayout(False)
        Me.mnuStripParent.PerformLayout()
        Me.pnlPartAndScheduleHolder.ResumeLayout(False)
        Me.scPartsAndSchedule.Panel2.ResumeLayout(False)
        Me.scPartsAndSchedule.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProjectReference As System.Windows.Forms.Label
    Friend WithEvents txtProjectReference As System.Windows.Forms.TextBox
    Friend WithEvents txtProjectName As System.Windows.Forms.TextBox
    Friend WithEvents lblProjectName As System.Windows.Forms.Label
    Friend WithEvents txtProjectCreatedBy As System.Windows.Forms.TextBox
    Friend WithEvents lblProjectCreatedBy As System.Windows.Forms.Label
    Friend WithEvents DalvirixDataGridViewColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DalvirixDataGridViewColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DalvirixDataGridViewColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DalvirixDataGridViewColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DalvirixDataGridViewColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DalvirixDataGridViewColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DalvirixDataGridViewColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DalvirixDataGridViewColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuStripParent As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExportToExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExtrasCalculationUnits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExtrasLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileDownloadPdfs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpInstructions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpFirstSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpSpringNomenclature As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpNonSpringNomenclature As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSecondSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpTerminology As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpValveSizingRules As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExtrasOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uctDalvirixSchedule As Aldenor.Dalvirix.uctDalvirixSchedule
    Friend WithEvents pnlPartSelection As System.Windows.Forms.Panel
    Friend WithEvents mnuFilePrintAllPdfs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomerInformation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpEuSelectProManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpEula As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModulePipingPackage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContactUs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModulePartsWaterAssembly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModuleDamperActuator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModuleActuatorRetrofit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomerScheduleInformation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpEfsNomenclature As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModulePivEnergyModeling As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModuleExportBuilder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShippingEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuShippingInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlPartAndScheduleHolder As System.Windows.Forms.Panel
    Friend WithEvents scPartsAndSchedule As System.Windows.Forms.SplitContainer
    Friend WithEvents mnuHelpSteamCalculation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestFunctionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModuleSensorSelector As System.Windows.Forms.ToolStripMenuItem
End Class
