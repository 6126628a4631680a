Partial Class frmValveSizerV2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmValveSizerV2))
        Me.mnuStripParent = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExportToExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileIPortalExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileDownloadPdfs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintAllPdfs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModule = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleDamperActuator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModulePartsWaterAssembly = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleActuatorRetrofit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModulePipingPackage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleQuickQuote = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.mnuReferenceDocuments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefProductOverview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefWiringGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefMftOperationGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefMasterFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefFirstSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRefDamperApplicationsGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefElectronicPneumaticActuation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefMountingMethodsGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefSecondSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRefValveApplicationsGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefValveSizingGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefAnsiStandards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefWaterGuidelines = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefPivFlowVerification = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefThirdSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRefRetrofitActuatorSizingGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefValveRetrofitForms = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpInstructions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTermsAndConditions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpFirstSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpTerminology = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSpringNomenclature = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpNonSpringNomenclature = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpEfsNomenclature = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSecondSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpEula = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContactUs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpCheckPrice = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbHome = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnSaveSap = New System.Windows.Forms.Button()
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
        Me.SwGroupBox1 = New Aldenor.Dalvirix.SwGroupBox()
        Me.btnSendEmail = New System.Windows.Forms.Button()
        Me.btnSaveBel = New System.Windows.Forms.Button()
        Me.btnMediaDownload = New System.Windows.Forms.Button()
        Me.btnSavePdf = New System.Windows.Forms.Button()
        Me.btnSaveExcel = New System.Windows.Forms.Button()
        Me.btnSaveFile = New System.Windows.Forms.Button()
        Me.grpProjectDetailsX = New Aldenor.Dalvirix.SwGroupBox()
        Me.lblProjectName = New System.Windows.Forms.Label()
        Me.lblProjectReference = New System.Windows.Forms.Label()
        Me.lnkProjectInformation = New System.Windows.Forms.LinkLabel()
        Me.txtProjectReference = New System.Windows.Forms.TextBox()
        Me.txtProjectCreatedBy = New System.Windows.Forms.TextBox()
        Me.txtProjectName = New System.Windows.Forms.TextBox()
        Me.lblProjectCreatedBy = New System.Windows.Forms.Label()
        Me.pnlPartAndScheduleHolder = New Aldenor.Dalvirix.DalvirixPanel()
        Me.scPartsAndSchedule = New System.Windows.Forms.SplitContainer()
        Me.pnlPartSelection = New System.Windows.Forms.Panel()
        Me.uctDalvirixSchedule = New Aldenor.Dalvirix.uctDalvirixSchedule()
        Me.mnuStripParent.SuspendLayout()
        CType(Me.pbHome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SwGroupBox1.SuspendLayout()
        Me.grpProjectDetailsX.SuspendLayout()
        Me.pnlPartAndScheduleHolder.SuspendLayout()
        Me.scPartsAndSchedule.Panel1.SuspendLayout()
        Me.scPartsAndSchedule.Panel2.SuspendLayout()
        Me.scPartsAndSchedule.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuStripParent
        '
        Me.mnuStripParent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mnuStripParent.AutoSize = False
        Me.mnuStripParent.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuStripParent.Dock = System.Windows.Forms.DockStyle.None
        Me.mnuStripParent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuStripParent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuModule, Me.mnuCustomer, Me.mnuReferenceDocuments, Me.mnuHelp})
        Me.mnuStripParent.Location = New System.Drawing.Point(12, 58)
        Me.mnuStripParent.Name = "mnuStripParent"
        Me.mnuStripParent.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.mnuStripParent.Size = New System.Drawing.Size(1220, 29)
        Me.mnuStripParent.TabIndex = 34
        Me.mnuStripParent.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.ToolStripMenuItem1, Me.mnuFileSave, Me.mnuFileSaveAs, Me.ToolStripMenuItem2, Me.mnuFileExportToExcel, Me.mnuFileIPortalExport, Me.ToolStripMenuItem3, Me.mnuFileDownloadPdfs, Me.ToolStripSeparator2, Me.mnuFilePrint, Me.mnuFilePrintAllPdfs, Me.ToolStripMenuItem4, Me.mnuFileExit})
        Me.mnuFile.ForeColor = System.Drawing.Color.White
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(36, 25)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileNew.Text = "&New..."
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileOpen.Text = "&Open..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(167, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileSave.Text = "&Save..."
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileSaveAs.Text = "Save &As..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(167, 6)
        '
        'mnuFileExportToExcel
        '
        Me.mnuFileExportToExcel.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFileExportToExcel.Name = "mnuFileExportToExcel"
        Me.mnuFileExportToExcel.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileExportToExcel.Text = "Export to &Excel..."
        '
        'mnuFileIPortalExport
        '
        Me.mnuFileIPortalExport.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFileIPortalExport.Name = "mnuFileIPortalExport"
        Me.mnuFileIPortalExport.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileIPortalExport.Text = "Export to &iPortal"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(167, 6)
        '
        'mnuFileDownloadPdfs
        '
        Me.mnuFileDownloadPdfs.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFileDownloadPdfs.Name = "mnuFileDownloadPdfs"
        Me.mnuFileDownloadPdfs.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileDownloadPdfs.Text = "&Download PDFs..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(167, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(170, 22)
        Me.mnuFilePrint.Text = "&Print..."
        '
        'mnuFilePrintAllPdfs
        '
        Me.mnuFilePrintAllPdfs.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFilePrintAllPdfs.Name = "mnuFilePrintAllPdfs"
        Me.mnuFilePrintAllPdfs.Size = New System.Drawing.Size(170, 22)
        Me.mnuFilePrintAllPdfs.Text = "Print All PDFs..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(167, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(170, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuModule
        '
        Me.mnuModule.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuModule.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModuleDamperActuator, Me.mnuModulePartsWaterAssembly, Me.mnuModuleActuatorRetrofit, Me.mnuModulePipingPackage, Me.mnuModuleSensorSelector, Me.mnuModuleQuickQuote, Me.mnuModulePivEnergyModeling, Me.mnuModuleExportBuilder})
        Me.mnuModule.ForeColor = System.Drawing.Color.White
        Me.mnuModule.Name = "mnuModule"
        Me.mnuModule.Size = New System.Drawing.Size(58, 25)
        Me.mnuModule.Text = "Module"
        '
        'mnuModuleDamperActuator
        '
        Me.mnuModuleDamperActuator.CheckOnClick = True
        Me.mnuModuleDamperActuator.Name = "mnuModuleDamperActuator"
        Me.mnuModuleDamperActuator.Size = New System.Drawing.Size(222, 22)
        Me.mnuModuleDamperActuator.Text = "Damper Actuator Selection"
        '
        'mnuModulePartsWaterAssembly
        '
        Me.mnuModulePartsWaterAssembly.CheckOnClick = True
        Me.mnuModulePartsWaterAssembly.Name = "mnuModulePartsWaterAssembly"
        Me.mnuModulePartsWaterAssembly.Size = New System.Drawing.Size(222, 22)
        Me.mnuModulePartsWaterAssembly.Text = "Valve Assembly Selection"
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
        'mnuModuleQuickQuote
        '
        Me.mnuModuleQuickQuote.CheckOnClick = True
        Me.mnuModuleQuickQuote.Name = "mnuModuleQuickQuote"
        Me.mnuModuleQuickQuote.Size = New System.Drawing.Size(222, 22)
        Me.mnuModuleQuickQuote.Text = "Quick Quote"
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
        Me.mnuModuleSensorSelector.Text = "Sensor Module"
        Me.mnuModuleSensorSelector.Visible = False
        '
        'mnuCustomer
        '
        Me.mnuCustomer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCustomerInformation, Me.mnuCustomerScheduleInformation, Me.mnuShippingInfo, Me.mnuShippingEmail, Me.ToolStripSeparator1, Me.mnuExtrasCalculationUnits, Me.mnuExtrasLanguage, Me.mnuExtrasOptions})
        Me.mnuCustomer.ForeColor = System.Drawing.Color.White
        Me.mnuCustomer.Name = "mnuCustomer"
        Me.mnuCustomer.Size = New System.Drawing.Size(84, 25)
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
        'mnuReferenceDocuments
        '
        Me.mnuReferenceDocuments.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRefProductOverview, Me.mnuRefWiringGuide, Me.mnuRefMftOperationGuide, Me.mnuRefMasterFormat, Me.mnuRefFirstSeparator, Me.mnuRefDamperApplicationsGuide, Me.mnuRefElectronicPneumaticActuation, Me.mnuRefMountingMethodsGuide, Me.mnuRefSecondSeparator, Me.mnuRefValveApplicationsGuide, Me.mnuRefValveSizingGuide, Me.mnuRefAnsiStandards, Me.mnuRefWaterGuidelines, Me.mnuRefPivFlowVerification, Me.mnuRefThirdSeparator, Me.mnuRefRetrofitActuatorSizingGuide, Me.mnuRefValveRetrofitForms})
        Me.mnuReferenceDocuments.ForeColor = System.Drawing.Color.White
        Me.mnuReferenceDocuments.Name = "mnuReferenceDocuments"
        Me.mnuReferenceDocuments.Size = New System.Drawing.Size(141, 25)
        Me.mnuReferenceDocuments.Text = "&Reference Documents"
        '
        'mnuRefProductOverview
        '
        Me.mnuRefProductOverview.Name = "mnuRefProductOverview"
        Me.mnuRefProductOverview.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefProductOverview.Text = "Product Overview"
        '
        'mnuRefWiringGuide
        '
        Me.mnuRefWiringGuide.Name = "mnuRefWiringGuide"
        Me.mnuRefWiringGuide.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefWiringGuide.Text = "Wiring Guide"
        '
        'mnuRefMftOperationGuide
        '
        Me.mnuRefMftOperationGuide.Name = "mnuRefMftOperationGuide"
        Me.mnuRefMftOperationGuide.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefMftOperationGuide.Text = "MFT Operation Guide"
        '
        'mnuRefMasterFormat
        '
        Me.mnuRefMasterFormat.Name = "mnuRefMasterFormat"
        Me.mnuRefMasterFormat.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefMasterFormat.Text = "Master Format"
        '
        'mnuRefFirstSeparator
        '
        Me.mnuRefFirstSeparator.Name = "mnuRefFirstSeparator"
        Me.mnuRefFirstSeparator.Size = New System.Drawing.Size(261, 6)
        '
        'mnuRefDamperApplicationsGuide
        '
        Me.mnuRefDamperApplicationsGuide.Name = "mnuRefDamperApplicationsGuide"
        Me.mnuRefDamperApplicationsGuide.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefDamperApplicationsGuide.Text = "Damper Applications Guide"
        '
        'mnuRefElectronicPneumaticActuation
        '
        Me.mnuRefElectronicPneumaticActuation.Name = "mnuRefElectronicPneumaticActuation"
        Me.mnuRefElectronicPneumaticActuation.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefElectronicPneumaticActuation.Text = "Electronic vs. Pneumatic Actuation"
        '
        'mnuRefMountingMethodsGuide
        '
        Me.mnuRefMountingMethodsGuide.Name = "mnuRefMountingMethodsGuide"
        Me.mnuRefMountingMethodsGuide.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefMountingMethodsGuide.Text = "Mounting Methods Guide"
        '
        'mnuRefSecondSeparator
        '
        Me.mnuRefSecondSeparator.Name = "mnuRefSecondSeparator"
        Me.mnuRefSecondSeparator.Size = New System.Drawing.Size(261, 6)
        '
        'mnuRefValveApplicationsGuide
        '
        Me.mnuRefValveApplicationsGuide.Name = "mnuRefValveApplicationsGuide"
        Me.mnuRefValveApplicationsGuide.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefValveApplicationsGuide.Text = "Valve Applications Guide"
        '
        'mnuRefValveSizingGuide
        '
        Me.mnuRefValveSizingGuide.Name = "mnuRefValveSizingGuide"
        Me.mnuRefValveSizingGuide.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefValveSizingGuide.Text = "Valve Sizing Guide"
        '
        'mnuRefAnsiStandards
        '
        Me.mnuRefAnsiStandards.Name = "mnuRefAnsiStandards"
        Me.mnuRefAnsiStandards.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefAnsiStandards.Text = "ANSI/FCI Standards"
        '
        'mnuRefWaterGuidelines
        '
        Me.mnuRefWaterGuidelines.Name = "mnuRefWaterGuidelines"
        Me.mnuRefWaterGuidelines.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefWaterGuidelines.Text = "Water Guidelines"
        '
        'mnuRefPivFlowVerification
        '
        Me.mnuRefPivFlowVerification.Name = "mnuRefPivFlowVerification"
        Me.mnuRefPivFlowVerification.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefPivFlowVerification.Text = "PIV Flow Verification"
        '
        'mnuRefThirdSeparator
        '
        Me.mnuRefThirdSeparator.Name = "mnuRefThirdSeparator"
        Me.mnuRefThirdSeparator.Size = New System.Drawing.Size(261, 6)
        '
        'mnuRefRetrofitActuatorSizingGuide
        '
        Me.mnuRefRetrofitActuatorSizingGuide.Name = "mnuRefRetrofitActuatorSizingGuide"
        Me.mnuRefRetrofitActuatorSizingGuide.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefRetrofitActuatorSizingGuide.Text = "Retrofit Actuator Sizing Guide"
        '
        'mnuRefValveRetrofitForms
        '
        Me.mnuRefValveRetrofitForms.Name = "mnuRefValveRetrofitForms"
        Me.mnuRefValveRetrofitForms.Size = New System.Drawing.Size(264, 22)
        Me.mnuRefValveRetrofitForms.Text = "Valve Retrofit Forms"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpInstructions, Me.mnuHelpTermsAndConditions, Me.mnuHelpFirstSeperator, Me.mnuHelpTerminology, Me.mnuHelpSpringNomenclature, Me.mnuHelpNonSpringNomenclature, Me.mnuHelpEfsNomenclature, Me.mnuHelpSecondSeperator, Me.mnuHelpEula, Me.mnuHelpContactUs, Me.mnuHelpAbout, Me.mnuHelpCheckPrice})
        Me.mnuHelp.ForeColor = System.Drawing.Color.White
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(43, 25)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpInstructions
        '
        Me.mnuHelpInstructions.Name = "mnuHelpInstructions"
        Me.mnuHelpInstructions.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpInstructions.Text = "SelectPro &Instructions..."
        '
        'mnuHelpTermsAndConditions
        '
        Me.mnuHelpTermsAndConditions.Name = "mnuHelpTermsAndConditions"
        Me.mnuHelpTermsAndConditions.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpTermsAndConditions.Text = "Terms and Conditions"
        '
        'mnuHelpFirstSeperator
        '
        Me.mnuHelpFirstSeperator.Name = "mnuHelpFirstSeperator"
        Me.mnuHelpFirstSeperator.Size = New System.Drawing.Size(264, 6)
        '
        'mnuHelpTerminology
        '
        Me.mnuHelpTerminology.Name = "mnuHelpTerminology"
        Me.mnuHelpTerminology.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpTerminology.Text = "&Terminology..."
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
        'mnuHelpCheckPrice
        '
        Me.mnuHelpCheckPrice.Name = "mnuHelpCheckPrice"
        Me.mnuHelpCheckPrice.Size = New System.Drawing.Size(267, 22)
        Me.mnuHelpCheckPrice.Text = "Check Price..."
        '
        'pbHome
        '
        Me.pbHome.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbHome.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.pbHome.ErrorImage = CType(resources.GetObject("pbHome.ErrorImage"), System.Drawing.Image)
        Me.pbHome.Image = My.Resources.Resources.home2
        Me.pbHome.Location = New System.Drawing.Point(1185, 61)
        Me.pbHome.Name = "pbHome"
        Me.pbHome.Size = New System.Drawing.Size(25, 22)
        Me.pbHome.TabIndex = 47
        Me.pbHome.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(108, 43)
        Me.PictureBox1.TabIndex = 46
        Me.PictureBox1.TabStop = False
        '
        'btnSaveSap
        '
        Me.btnSaveSap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveSap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSaveSap.FlatAppearance.BorderSize = 0
        Me.btnSaveSap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveSap.Image = CType(resources.GetObject("btnSaveSap.Image"), System.Drawing.Image)
        Me.btnSaveSap.Location = New System.Drawing.Point(1103, 1)
        Me.btnSaveSap.Name = "btnSaveSap"
        Me.btnSaveSap.Size = New System.Drawing.Size(129, 45)
        Me.btnSaveSap.TabIndex = 4
        Me.btnSaveSap.UseVisualStyleBackColor = True
        Me.btnSaveSap.Visible = False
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
        'SwGroupBox1
        '
        Me.SwGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SwGroupBox1.BackColor = System.Drawing.Color.White
        Me.SwGroupBox1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.SwGroupBox1.BorderCorner = 10
        Me.SwGroupBox1.BorderWidth = 2
        Me.SwGroupBox1.Controls.Add(Me.btnSendEmail)
        Me.SwGroupBox1.Controls.Add(Me.btnSaveBel)
        Me.SwGroupBox1.Controls.Add(Me.btnMediaDownload)
        Me.SwGroupBox1.Controls.Add(Me.btnSavePdf)
        Me.SwGroupBox1.Controls.Add(Me.btnSaveExcel)
        Me.SwGroupBox1.Controls.Add(Me.btnSaveFile)
        Me.SwGroupBox1.Location = New System.Drawing.Point(12, 657)
        Me.SwGroupBox1.Name = "SwGroupBox1"
        Me.SwGroupBox1.Size = New System.Drawing.Size(1220, 56)
        Me.SwGroupBox1.TabIndex = 46
        Me.SwGroupBox1.TabStop = False
        '
        'btnSendEmail
        '
        Me.btnSendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSendEmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSendEmail.FlatAppearance.BorderSize = 0
        Me.btnSendEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendEmail.Image = CType(resources.GetObject("btnSendEmail.Image"), System.Drawing.Image)
        Me.btnSendEmail.Location = New System.Drawing.Point(1081, 7)
        Me.btnSendEmail.Name = "btnSendEmail"
        Me.btnSendEmail.Size = New System.Drawing.Size(129, 45)
        Me.btnSendEmail.TabIndex = 5
        Me.btnSendEmail.UseVisualStyleBackColor = True
        '
        'btnSaveBel
        '
        Me.btnSaveBel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveBel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSaveBel.FlatAppearance.BorderSize = 0
        Me.btnSaveBel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveBel.Image = CType(resources.GetObject("btnSaveBel.Image"), System.Drawing.Image)
        Me.btnSaveBel.Location = New System.Drawing.Point(651, 7)
        Me.btnSaveBel.Name = "btnSaveBel"
        Me.btnSaveBel.Size = New System.Drawing.Size(129, 45)
        Me.btnSaveBel.TabIndex = 3
        Me.btnSaveBel.UseVisualStyleBackColor = True
        '
        'btnMediaDownload
        '
        Me.btnMediaDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMediaDownload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMediaDownload.FlatAppearance.BorderSize = 0
        Me.btnMediaDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMediaDownload.Image = CType(resources.GetObject("btnMediaDownload.Image"), System.Drawing.Image)
        Me.btnMediaDownload.Location = New System.Drawing.Point(865, 7)
        Me.btnMediaDownload.Name = "btnMediaDownload"
        Me.btnMediaDownload.Size = New System.Drawing.Size(129, 45)
        Me.btnMediaDownload.TabIndex = 2
        Me.btnMediaDownload.UseVisualStyleBackColor = True
        '
        'btnSavePdf
        '
        Me.btnSavePdf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSavePdf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSavePdf.FlatAppearance.BorderSize = 0
        Me.btnSavePdf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSavePdf.Image = CType(resources.GetObject("btnSavePdf.Image"), System.Drawing.Image)
        Me.btnSavePdf.Location = New System.Drawing.Point(437, 7)
        Me.btnSavePdf.Name = "btnSavePdf"
        Me.btnSavePdf.Size = New System.Drawing.Size(129, 45)
        Me.btnSavePdf.TabIndex = 2
        Me.btnSavePdf.UseVisualStyleBackColor = True
        '
        'btnSaveExcel
        '
        Me.btnSaveExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSaveExcel.FlatAppearance.BorderSize = 0
        Me.btnSaveExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveExcel.Image = CType(resources.GetObject("btnSaveExcel.Image"), System.Drawing.Image)
        Me.btnSaveExcel.Location = New System.Drawing.Point(223, 7)
        Me.btnSaveExcel.Name = "btnSaveExcel"
        Me.btnSaveExcel.Size = New System.Drawing.Size(129, 45)
        Me.btnSaveExcel.TabIndex = 1
        Me.btnSaveExcel.UseVisualStyleBackColor = True
        '
        'btnSaveFile
        '
        Me.btnSaveFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSaveFile.FlatAppearance.BorderSize = 0
        Me.btnSaveFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveFile.Image = CType(resources.GetObject("btnSaveFile.Image"), System.Drawing.Image)
        Me.btnSaveFile.Location = New System.Drawing.Point(9, 7)
        Me.btnSaveFile.Name = "btnSaveFile"
        Me.btnSaveFile.Size = New System.Drawing.Size(129, 45)
        Me.btnSaveFile.TabIndex = 0
        Me.btnSaveFile.UseVisualStyleBackColor = True
        '
        'grpProjectDetailsX
        '
        Me.grpProjectDetailsX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpProjectDetailsX.BackColor = System.Drawing.Color.White
        Me.grpProjectDetailsX.BorderColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.grpProjectDetailsX.BorderCorner = 10
        Me.grpProjectDetailsX.BorderWidth = 2
        Me.grpProjectDetailsX.Controls.Add(Me.lblProjectName)
        Me.grpProjectDetailsX.Controls.Add(Me.lblProjectReference)
        Me.grpProjectDetailsX.Controls.Add(Me.lnkProjectInformation)
        Me.grpProjectDetailsX.Controls.Add(Me.txtProjectReference)
        Me.grpProjectDetailsX.Controls.Add(Me.txtProjectCreatedBy)
        Me.grpProjectDetailsX.Controls.Add(Me.txtProjectName)
        Me.grpProjectDetailsX.Controls.Add(Me.lblProjectCreatedBy)
        Me.grpProjectDetailsX.Location = New System.Drawing.Point(12, 90)
        Me.grpProjectDetailsX.Name = "grpProjectDetailsX"
        Me.grpProjectDetailsX.Size = New System.Drawing.Size(1220, 55)
        Me.grpProjectDetailsX.TabIndex = 45
        Me.grpProjectDetailsX.TabStop = False
        '
        'lblProjectName
        '
        Me.lblProjectName.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectName.Location = New System.Drawing.Point(363, 22)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.Size = New System.Drawing.Size(167, 18)
        Me.lblProjectName.TabIndex = 2
        Me.lblProjectName.Text = "Project Name"
        Me.lblProjectName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProjectReference
        '
        Me.lblProjectReference.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectReference.Location = New System.Drawing.Point(7, 22)
        Me.lblProjectReference.Name = "lblProjectReference"
        Me.lblProjectReference.Size = New System.Drawing.Size(183, 18)
        Me.lblProjectReference.TabIndex = 0
        Me.lblProjectReference.Text = "Project Reference"
        Me.lblProjectReference.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lnkProjectInformation
        '
        Me.lnkProjectInformation.Location = New System.Drawing.Point(955, 25)
        Me.lnkProjectInformation.Name = "lnkProjectInformation"
        Me.lnkProjectInformation.Size = New System.Drawing.Size(165, 13)
        Me.lnkProjectInformation.TabIndex = 42
        Me.lnkProjectInformation.TabStop = True
        Me.lnkProjectInformation.Text = "Edit Customer Details..."
        Me.lnkProjectInformation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtProjectReference
        '
        Me.txtProjectReference.Location = New System.Drawing.Point(196, 21)
        Me.txtProjectReference.Name = "txtProjectReference"
        Me.txtProjectReference.Size = New System.Drawing.Size(144, 20)
        Me.txtProjectReference.TabIndex = 1
        '
        'txtProjectCreatedBy
        '
        Me.txtProjectCreatedBy.Location = New System.Drawing.Point(818, 21)
        Me.txtProjectCreatedBy.Name = "txtProjectCreatedBy"
        Me.txtProjectCreatedBy.Size = New System.Drawing.Size(131, 20)
        Me.txtProjectCreatedBy.TabIndex = 5
        '
        'txtProjectName
        '
        Me.txtProjectName.Location = New System.Drawing.Point(536, 21)
        Me.txtProjectName.Name = "txtProjectName"
        Me.txtProjectName.Size = New System.Drawing.Size(141, 20)
        Me.txtProjectName.TabIndex = 3
        '
        'lblProjectCreatedBy
        '
        Me.lblProjectCreatedBy.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectCreatedBy.Location = New System.Drawing.Point(683, 22)
        Me.lblProjectCreatedBy.Name = "lblProjectCreatedBy"
        Me.lblProjectCreatedBy.Size = New System.Drawing.Size(129, 18)
        Me.lblProjectCreatedBy.TabIndex = 4
        Me.lblProjectCreatedBy.Text = "Created By"
        Me.lblProjectCreatedBy.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlPartAndScheduleHolder
        '
        Me.pnlPartAndScheduleHolder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPartAndScheduleHolder.AutoScroll = True
        Me.pnlPartAndScheduleHolder.Controls.Add(Me.scPartsAndSchedule)
        Me.pnlPartAndScheduleHolder.Location = New System.Drawing.Point(12, 151)
        Me.pnlPartAndScheduleHolder.Name = "pnlPartAndScheduleHolder"
        Me.pnlPartAndScheduleHolder.Size = New System.Drawing.Size(1220, 500)
        Me.pnlPartAndScheduleHolder.TabIndex = 44
        '
        'scPartsAndSchedule
        '
        Me.scPartsAndSchedule.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scPartsAndSchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.scPartsAndSchedule.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.scPartsAndSchedule.Location = New System.Drawing.Point(3, 3)
        Me.scPartsAndSchedule.Name = "scPartsAndSchedule"
        Me.scPartsAndSchedule.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scPartsAndSchedule.Panel1
        '
        Me.scPartsAndSchedule.Panel1.Controls.Add(Me.pnlPartSelection)
        '
        'scPartsAndSchedule.Panel2
        '
        Me.scPartsAndSchedule.Panel2.Controls.Add(Me.uctDalvirixSchedule)
        Me.scPartsAndSchedule.Size = New System.Drawing.Size(1083, 636)
        Me.scPartsAndSchedule.SplitterDistance = 400
        Me.scPartsAndSchedule.SplitterWidth = 8
        Me.scPartsAndSchedule.TabIndex = 43
        '
        'pnlPartSelection
        '
        Me.pnlPartSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPartSelection.Location = New System.Drawing.Point(3, 3)
        Me.pnlPartSelection.Name = "pnlPartSelection"
        Me.pnlPartSelection.Size = New System.Drawing.Size(1073, 390)
        Me.pnlPartSelection.TabIndex = 41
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
        Me.uctDalvirixSchedule.Location = New System.Drawing.Point(3, 3)
        Me.uctDalvirixSchedule.Margin = New System.Windows.Forms.Padding(4)
        Me.uctDalvirixSchedule.Name = "uctDalvirixSchedule"
        Me.uctDalvirixSchedule.SelectedRow = Nothing
        Me.uctDalvirixSchedule.Size = New System.Drawing.Size(1076, 218)
        Me.uctDalvirixSchedule.TabIndex = 39
        Me.uctDalvirixSchedule.ValveSizer = Nothing
        '
        'frmValveSizerV2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1244, 722)
        Me.Controls.Add(Me.btnSaveSap)
        Me.Controls.Add(Me.pbHome)
        Me.Controls.Add(Me.SwGroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.grpProjectDetailsX)
        Me.Controls.Add(Me.pnlPartAndScheduleHolder)
        Me.Controls.Add(Me.mnuStripParent)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1260, 735)
        Me.Name = "frmValveSizerV2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvirix SelectPro™"
        Me.mnuStripParent.ResumeLayout(False)
        Me.mnuStripParent.PerformLayout()
        CType(Me.pbHome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SwGroupBox1.ResumeLayout(False)
        Me.grpProjectDetailsX.ResumeLayout(False)
        Me.grpProjectDetailsX.PerformLayout()
        Me.pnlPartAndScheduleHolder.ResumeLayout(False)
        Me.scPartsAndSchedule.Panel1.ResumeLayout(False)
        Me.scPartsAndSchedule.Panel2.ResumeLayout(False)
        Me.scPartsAndSchedule.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
