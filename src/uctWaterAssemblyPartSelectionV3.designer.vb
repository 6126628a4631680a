Partial Class uctWaterAssemblyPartSelectionV3
    Inherits Aldenor.Dalvirix.DalvirixPartSelector

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uctWaterAssemblyPartSelectionV3))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cbxSafetyFunction = New System.Windows.Forms.ComboBox()
        Me.lblSafetyFunction = New System.Windows.Forms.Label()
        Me.cbxCloseOff = New System.Windows.Forms.ComboBox()
        Me.lblCloseOff = New System.Windows.Forms.Label()
        Me.cbxRunningTime = New System.Windows.Forms.ComboBox()
        Me.lblRunningTime = New System.Windows.Forms.Label()
        Me.cbxActuatorSignalRange = New System.Windows.Forms.ComboBox()
        Me.lblControlType = New System.Windows.Forms.Label()
        Me.cbxAuxSwitch = New System.Windows.Forms.ComboBox()
        Me.lblAuxillarySwitch = New System.Windows.Forms.Label()
        Me.cbxPowerSource = New System.Windows.Forms.ComboBox()
        Me.lblNominalVoltage = New System.Windows.Forms.Label()
        Me.btnUpdateSchedule = New System.Windows.Forms.Button()
        Me.btnAddToSchedule = New System.Windows.Forms.Button()
        Me.lblOutletPressureUnits = New System.Windows.Forms.Label()
        Me.txtOutletPressure = New System.Windows.Forms.TextBox()
        Me.lblOutletPressure = New System.Windows.Forms.Label()
        Me.lblFlowUnits = New System.Windows.Forms.Label()
        Me.lblCvUnits = New System.Windows.Forms.Label()
        Me.lblDiffPressureUnits = New System.Windows.Forms.Label()
        Me.btnCalcFlow = New System.Windows.Forms.Button()
        Me.txtCv = New System.Windows.Forms.TextBox()
        Me.txtDiffPressure = New System.Windows.Forms.TextBox()
        Me.txtFlow = New System.Windows.Forms.TextBox()
        Me.lblDifferentialPressure = New System.Windows.Forms.Label()
        Me.lblFlow = New System.Windows.Forms.Label()
        Me.cbxMedium = New System.Windows.Forms.ComboBox()
        Me.lblMedium = New System.Windows.Forms.Label()
        Me.btnClearForm = New System.Windows.Forms.Button()
        Me.btnClearActuatorSelection = New System.Windows.Forms.Button()
        Me.grpActuatorSelection = New System.Windows.Forms.GroupBox()
        Me.dgvActuators = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgcActuatorPartNumber = New Aldenor.Dalvirix.DataGridViewPdfColumn()
        Me.dgcPowerSourceFlags = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcControlType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActuatorTorqueForce = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActuatorRunningTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcProtection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSafetyPosition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActuatorAuxSwitches = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActuatorClosingPressure = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblActuatorSelection = New System.Windows.Forms.Label()
        Me.grpValveTypes = New System.Windows.Forms.GroupBox()
        Me.btnAddAssemblyManually = New System.Windows.Forms.Button()
        Me.lblValveTypes = New System.Windows.Forms.Label()
        Me.cbxPattern = New System.Windows.Forms.ComboBox()
        Me.lblPattern = New System.Windows.Forms.Label()
        Me.cbxApplication = New System.Windows.Forms.ComboBox()
        Me.lblApplication = New System.Windows.Forms.Label()
        Me.grpApplicationParameters = New System.Windows.Forms.GroupBox()
        Me.lblSequence2 = New System.Windows.Forms.Label()
        Me.lblApplicationParameters = New System.Windows.Forms.Label()
        Me.btnCalcDifferentialPressure = New System.Windows.Forms.Button()
        Me.btnCalcFlowS2 = New System.Windows.Forms.Button()
        Me.btnCalcFlow2 = New System.Windows.Forms.Button()
        Me.lblFlowUnitsS2 = New System.Windows.Forms.Label()
        Me.cbxMediumS2 = New System.Windows.Forms.ComboBox()
        Me.cbxPressureUnits = New System.Windows.Forms.ComboBox()
        Me.cbxFlowUnits = New System.Windows.Forms.ComboBox()
        Me.lblCvUnitsS2 = New System.Windows.Forms.Label()
        Me.lblMediumS2 = New System.Windows.Forms.Label()
        Me.lblDiffPressureUnitsS2 = New System.Windows.Forms.Label()
        Me.lblFlowS2 = New System.Windows.Forms.Label()
        Me.lblDifferentialPressureS2 = New System.Windows.Forms.Label()
        Me.txtCvS2 = New System.Windows.Forms.TextBox()
        Me.txtFlowS2 = New System.Windows.Forms.TextBox()
        Me.txtDiffPressureS2 = New System.Windows.Forms.TextBox()
        Me.lblSequence1 = New System.Windows.Forms.Label()
        Me.cbxBodyRating = New System.Windows.Forms.ComboBox()
        Me.lblBodyRating = New System.Windows.Forms.Label()
        Me.cbxMaxTemp = New System.Windows.Forms.ComboBox()
        Me.lblMaxTemp = New System.Windows.Forms.Label()
        Me.lblBodySize = New System.Windows.Forms.Label()
        Me.btnClearValveSelection = New System.Windows.Forms.Button()
        Me.cbxConnection = New System.Windows.Forms.ComboBox()
        Me.cbxBodySize = New System.Windows.Forms.ComboBox()
        Me.lblValveConnection = New System.Windows.Forms.Label()
        Me.lblLeakageRate = New System.Windows.Forms.Label()
        Me.lblValveSelection = New System.Windows.Forms.Label()
        Me.cbxLeakageRate = New System.Windows.Forms.ComboBox()
        Me.grpValveSelection = New System.Windows.Forms.GroupBox()
        Me.cbxOperatingMode = New System.Windows.Forms.ComboBox()
        Me.lblOperatingMode = New System.Windows.Forms.Label()
        Me.lblBodyRatingPn = New System.Windows.Forms.Label()
        Me.cbxBodyRatingPn = New System.Windows.Forms.ComboBox()
        Me.lblEffectiveDpvS2 = New System.Windows.Forms.Label()
        Me.dgvValvesEffectiveDpvS2 = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgvValvesGroup = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgcValveType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPattern = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBodyRating = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBodyFlangePN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMaxTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTrim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValvesEffectiveDpv = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.btnNextValveColumn = New System.Windows.Forms.Button()
        Me.btnPreviousValveColumn = New System.Windows.Forms.Button()
        Me.dgvValves = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.lblCondRecommendedKey = New System.Windows.Forms.Label()
        Me.lblRecommendedKey = New System.Windows.Forms.Label()
        Me.pnlRecommendedColor = New System.Windows.Forms.Panel()
        Me.pnlCondRecommendedColor = New System.Windows.Forms.Panel()
        Me.lblEffectiveDpv = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpActuatorSelection.SuspendLayout()
        CType(Me.dgvActuators, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpValveTypes.SuspendLayout()
        Me.grpApplicationParameters.SuspendLayout()
        Me.grpValveSelection.SuspendLayout()
        CType(Me.dgvValvesEffectiveDpvS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvValvesGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvValvesEffectiveDpv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvValves, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbxSafetyFunction
        '
        Me.cbxSafetyFunction.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxSafetyFunction.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxSafetyFunction.FormattingEnabled = True
        Me.cbxSafetyFunction.Location = New System.Drawing.Point(564, 44)
        Me.cbxSafetyFunction.Name = "cbxSafetyFunction"
        Me.cbxSafetyFunction.Size = New System.Drawing.Size(109, 21)
        Me.cbxSafetyFunction.TabIndex = 3
        '
        'lblSafetyFunction
        '
        Me.lblSafetyFunction.Location = New System.Drawing.Point(466, 47)
        Me.lblSafetyFunction.Name = "lblSafetyFunction"
        Me.lblSafetyFunction.Size = New System.Drawing.Size(92, 13)
        Me.lblSafetyFunction.TabIndex = 2
        Me.lblSafetyFunction.Text = "Safety Function:"
        Me.lblSafetyFunction.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxCloseOff
        '
        Me.cbxCloseOff.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxCloseOff.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxCloseOff.FormattingEnabled = True
        Me.cbxCloseOff.Location = New System.Drawing.Point(343, 71)
        Me.cbxCloseOff.Name = "cbxCloseOff"
        Me.cbxCloseOff.Size = New System.Drawing.Size(109, 21)
        Me.cbxCloseOff.TabIndex = 13
        '
        'lblCloseOff
        '
        Me.lblCloseOff.Location = New System.Drawing.Point(252, 74)
        Me.lblCloseOff.Name = "lblCloseOff"
        Me.lblCloseOff.Size = New System.Drawing.Size(85, 13)
        Me.lblCloseOff.TabIndex = 12
        Me.lblCloseOff.Text = "Close Off:"
        Me.lblCloseOff.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxRunningTime
        '
        Me.cbxRunningTime.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxRunningTime.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxRunningTime.FormattingEnabled = True
        Me.cbxRunningTime.Location = New System.Drawing.Point(122, 71)
        Me.cbxRunningTime.Name = "cbxRunningTime"
        Me.cbxRunningTime.Size = New System.Drawing.Size(109, 21)
        Me.cbxRunningTime.TabIndex = 5
        '
        'lblRunningTime
        '
        Me.lblRunningTime.Location = New System.Drawing.Point(27, 74)
        Me.lblRunningTime.Name = "lblRunningTime"
        Me.lblRunningTime.Size = New System.Drawing.Size(89, 13)
        Me.lblRunningTime.TabIndex = 4
        Me.lblRunningTime.Text = "Running Time:"
        Me.lblRunningTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxActuatorSignalRange
        '
        Me.cbxActuatorSignalRange.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxActuatorSignalRange.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxActuatorSignalRange.FormattingEnabled = True
        Me.cbxActuatorSignalRange.Location = New System.Drawing.Point(122, 44)
        Me.cbxActuatorSignalRange.Name = "cbxActuatorSignalRange"
        Me.cbxActuatorSignalRange.Size = New System.Drawing.Size(109, 21)
        Me.cbxActuatorSignalRange.TabIndex = 11
        '
        'lblControlType
        '
        Me.lblControlType.Location = New System.Drawing.Point(31, 47)
        Me.lblControlType.Name = "lblControlType"
        Me.lblControlType.Size = New System.Drawing.Size(85, 13)
        Me.lblControlType.TabIndex = 10
        Me.lblControlType.Text = "Control Type:"
        Me.lblControlType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxAuxSwitch
        '
        Me.cbxAuxSwitch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxAuxSwitch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxAuxSwitch.FormattingEnabled = True
        Me.cbxAuxSwitch.Location = New System.Drawing.Point(343, 44)
        Me.cbxAuxSwitch.Name = "cbxAuxSwitch"
        Me.cbxAuxSwitch.Size = New System.Drawing.Size(109, 21)
        Me.cbxAuxSwitch.TabIndex = 9
        '
        'lblAuxillarySwitch
        '
        Me.lblAuxillarySwitch.Location = New System.Drawing.Point(237, 47)
        Me.lblAuxillarySwitch.Name = "lblAuxillarySwitch"
        Me.lblAuxillarySwitch.Size = New System.Drawing.Size(100, 13)
        Me.lblAuxillarySwitch.TabIndex = 8
        Me.lblAuxillarySwitch.Text = "Auxillary Switch:"
        Me.lblAuxillarySwitch.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxPowerSource
        '
        Me.cbxPowerSource.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxPowerSource.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxPowerSource.FormattingEnabled = True
        Me.cbxPowerSource.Location = New System.Drawing.Point(794, 44)
        Me.cbxPowerSource.Name = "cbxPowerSource"
        Me.cbxPowerSource.Size = New System.Drawing.Size(169, 21)
        Me.cbxPowerSource.TabIndex = 1
        '
        'lblNominalVoltage
        '
        Me.lblNominalVoltage.Location = New System.Drawing.Point(696, 47)
        Me.lblNominalVoltage.Name = "lblNominalVoltage"
        Me.lblNominalVoltage.Size = New System.Drawing.Size(92, 13)
        Me.lblNominalVoltage.TabIndex = 0
        Me.lblNominalVoltage.Text = "Nominal Voltage:"
        Me.lblNominalVoltage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnUpdateSchedule
        '
        Me.btnUpdateSchedule.AutoSize = True
        Me.btnUpdateSchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnUpdateSchedule.Enabled = False
        Me.btnUpdateSchedule.FlatAppearance.BorderSize = 0
        Me.btnUpdateSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateSchedule.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnUpdateSchedule.ForeColor = System.Drawing.Color.White
        Me.btnUpdateSchedule.Location = New System.Drawing.Point(128, 366)
        Me.btnUpdateSchedule.Name = "btnUpdateSchedule"
        Me.btnUpdateSchedule.Size = New System.Drawing.Size(109, 23)
        Me.btnUpdateSchedule.TabIndex = 16
        Me.btnUpdateSchedule.Text = "Update Schedule"
        Me.btnUpdateSchedule.UseVisualStyleBackColor = False
        '
        'btnAddToSchedule
        '
        Me.btnAddToSchedule.AutoSize = True
        Me.btnAddToSchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnAddToSchedule.Enabled = False
        Me.btnAddToSchedule.FlatAppearance.BorderSize = 0
        Me.btnAddToSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddToSchedule.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnAddToSchedule.ForeColor = System.Drawing.Color.White
        Me.btnAddToSchedule.Location = New System.Drawing.Point(13, 366)
        Me.btnAddToSchedule.Name = "btnAddToSchedule"
        Me.btnAddToSchedule.Size = New System.Drawing.Size(109, 23)
        Me.btnAddToSchedule.TabIndex = 15
        Me.btnAddToSchedule.Text = "Add To Schedule"
        Me.btnAddToSchedule.UseVisualStyleBackColor = False
        '
        'lblOutletPressureUnits
        '
        Me.lblOutletPressureUnits.AutoSize = True
        Me.lblOutletPressureUnits.Location = New System.Drawing.Point(927, 46)
        Me.lblOutletPressureUnits.Name = "lblOutletPressureUnits"
        Me.lblOutletPressureUnits.Size = New System.Drawing.Size(22, 13)
        Me.lblOutletPressureUnits.TabIndex = 24
        Me.lblOutletPressureUnits.Text = "bar"
        '
        'txtOutletPressure
        '
        Me.txtOutletPressure.Location = New System.Drawing.Point(857, 43)
        Me.txtOutletPressure.Name = "txtOutletPressure"
        Me.txtOutletPressure.Size = New System.Drawing.Size(64, 20)
        Me.txtOutletPressure.TabIndex = 3
        Me.txtOutletPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOutletPressure
        '
        Me.lblOutletPressure.Location = New System.Drawing.Point(752, 46)
        Me.lblOutletPressure.Name = "lblOutletPressure"
        Me.lblOutletPressure.Size = New System.Drawing.Size(99, 13)
        Me.lblOutletPressure.TabIndex = 7
        Me.lblOutletPressure.Text = "Outlet Pressure:"
        Me.lblOutletPressure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFlowUnits
        '
        Me.lblFlowUnits.AutoSize = True
        Me.lblFlowUnits.Location = New System.Drawing.Point(395, 47)
        Me.lblFlowUnits.Name = "lblFlowUnits"
        Me.lblFlowUnits.Size = New System.Drawing.Size(31, 13)
        Me.lblFlowUnits.TabIndex = 20
        Me.lblFlowUnits.Text = "GPM"
        Me.lblFlowUnits.Visible = False
        '
        'lblCvUnits
        '
        Me.lblCvUnits.AutoSize = True
        Me.lblCvUnits.Location = New System.Drawing.Point(1022, 46)
        Me.lblCvUnits.Name = "lblCvUnits"
        Me.lblCvUnits.Size = New System.Drawing.Size(23, 13)
        Me.lblCvUnits.TabIndex = 25
        Me.lblCvUnits.Text = "Cv:"
        '
        'lblDiffPressureUnits
        '
        Me.lblDiffPressureUnits.AutoSize = True
        Me.lblDiffPressureUnits.Location = New System.Drawing.Point(707, 27)
        Me.lblDiffPressureUnits.Name = "lblDiffPressureUnits"
        Me.lblDiffPressureUnits.Size = New System.Drawing.Size(20, 13)
        Me.lblDiffPressureUnits.TabIndex = 22
        Me.lblDiffPressureUnits.Text = "psi"
        Me.lblDiffPressureUnits.Visible = False
        '
        'btnCalcFlow
        '
        Me.btnCalcFlow.AutoSize = True
        Me.btnCalcFlow.Location = New System.Drawing.Point(1126, 37)
        Me.btnCalcFlow.Name = "btnCalcFlow"
        Me.btnCalcFlow.Size = New System.Drawing.Size(62, 30)
        Me.btnCalcFlow.TabIndex = 27
        Me.btnCalcFlow.Text = "Calc..."
        Me.btnCalcFlow.UseVisualStyleBackColor = True
        Me.btnCalcFlow.Visible = False
        '
        'txtCv
        '
        Me.txtCv.Location = New System.Drawing.Point(957, 43)
        Me.txtCv.Name = "txtCv"
        Me.txtCv.Size = New System.Drawing.Size(59, 20)
        Me.txtCv.TabIndex = 4
        Me.txtCv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDiffPressure
        '
        Me.txtDiffPressure.Location = New System.Drawing.Point(623, 43)
        Me.txtDiffPressure.Name = "txtDiffPressure"
        Me.txtDiffPressure.Size = New System.Drawing.Size(64, 20)
        Me.txtDiffPressure.TabIndex = 2
        Me.txtDiffPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFlow
        '
        Me.txtFlow.Location = New System.Drawing.Point(325, 43)
        Me.txtFlow.Name = "txtFlow"
        Me.txtFlow.Size = New System.Drawing.Size(64, 20)
        Me.txtFlow.TabIndex = 1
        Me.txtFlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDifferentialPressure
        '
        Me.lblDifferentialPressure.Location = New System.Drawing.Point(501, 46)
        Me.lblDifferentialPressure.Name = "lblDifferentialPressure"
        Me.lblDifferentialPressure.Size = New System.Drawing.Size(116, 13)
        Me.lblDifferentialPressure.TabIndex = 5
        Me.lblDifferentialPressure.Text = "Differential Pressure:"
        Me.lblDifferentialPressure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFlow
        '
        Me.lblFlow.Location = New System.Drawing.Point(255, 46)
        Me.lblFlow.Name = "lblFlow"
        Me.lblFlow.Size = New System.Drawing.Size(64, 13)
        Me.lblFlow.TabIndex = 2
        Me.lblFlow.Text = "Flow:"
        Me.lblFlow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxMedium
        '
        Me.cbxMedium.FormattingEnabled = True
        Me.cbxMedium.Location = New System.Drawing.Point(98, 43)
        Me.cbxMedium.Name = "cbxMedium"
        Me.cbxMedium.Size = New System.Drawing.Size(146, 21)
        Me.cbxMedium.TabIndex = 0
        '
        'lblMedium
        '
        Me.lblMedium.Location = New System.Drawing.Point(13, 46)
        Me.lblMedium.Name = "lblMedium"
        Me.lblMedium.Size = New System.Drawing.Size(79, 13)
        Me.lblMedium.TabIndex = 0
        Me.lblMedium.Text = "Medium:"
        Me.lblMedium.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnClearForm
        '
        Me.btnClearForm.AutoSize = True
        Me.btnClearForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClearForm.FlatAppearance.BorderSize = 0
        Me.btnClearForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearForm.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnClearForm.ForeColor = System.Drawing.Color.White
        Me.btnClearForm.Location = New System.Drawing.Point(1073, 14)
        Me.btnClearForm.Name = "btnClearForm"
        Me.btnClearForm.Size = New System.Drawing.Size(110, 23)
        Me.btnClearForm.TabIndex = 1
        Me.btnClearForm.Text = "Clear All"
        Me.btnClearForm.UseVisualStyleBackColor = False
        '
        'btnClearActuatorSelection
        '
        Me.btnClearActuatorSelection.AutoSize = True
        Me.btnClearActuatorSelection.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearActuatorSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClearActuatorSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearActuatorSelection.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnClearActuatorSelection.ForeColor = System.Drawing.Color.White
        Me.btnClearActuatorSelection.Location = New System.Drawing.Point(1049, 13)
        Me.btnClearActuatorSelection.Name = "btnClearActuatorSelection"
        Me.btnClearActuatorSelection.Size = New System.Drawing.Size(135, 25)
        Me.btnClearActuatorSelection.TabIndex = 45
        Me.btnClearActuatorSelection.Text = "Clear Actuator Selection"
        Me.btnClearActuatorSelection.UseVisualStyleBackColor = False
        '
        'grpActuatorSelection
        '
        Me.grpActuatorSelection.BackColor = System.Drawing.Color.White
        Me.grpActuatorSelection.Controls.Add(Me.dgvActuators)
        Me.grpActuatorSelection.Controls.Add(Me.btnAddToSchedule)
        Me.grpActuatorSelection.Controls.Add(Me.lblActuatorSelection)
        Me.grpActuatorSelection.Controls.Add(Me.btnUpdateSchedule)
        Me.grpActuatorSelection.Controls.Add(Me.cbxSafetyFunction)
        Me.grpActuatorSelection.Controls.Add(Me.btnClearActuatorSelection)
        Me.grpActuatorSelection.Controls.Add(Me.lblSafetyFunction)
        Me.grpActuatorSelection.Controls.Add(Me.lblControlType)
        Me.grpActuatorSelection.Controls.Add(Me.cbxCloseOff)
        Me.grpActuatorSelection.Controls.Add(Me.lblNominalVoltage)
        Me.grpActuatorSelection.Controls.Add(Me.lblCloseOff)
        Me.grpActuatorSelection.Controls.Add(Me.cbxPowerSource)
        Me.grpActuatorSelection.Controls.Add(Me.cbxRunningTime)
        Me.grpActuatorSelection.Controls.Add(Me.lblAuxillarySwitch)
        Me.grpActuatorSelection.Controls.Add(Me.lblRunningTime)
        Me.grpActuatorSelection.Controls.Add(Me.cbxAuxSwitch)
        Me.grpActuatorSelection.Controls.Add(Me.cbxActuatorSignalRange)
        Me.grpActuatorSelection.Location = New System.Drawing.Point(3, 813)
        Me.grpActuatorSelection.Name = "grpActuatorSelection"
        Me.grpActuatorSelection.Size = New System.Drawing.Size(1194, 399)
        Me.grpActuatorSelection.TabIndex = 51
        Me.grpActuatorSelection.TabStop = False
        '
        'dgvActuators
        '
        Me.dgvActuators.AllowUserToAddRows = False
        Me.dgvActuators.AllowUserToDeleteRows = False
        Me.dgvActuators.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvActuators.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActuators.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvActuators.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvActuators.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcActuatorPartNumber, Me.dgcPowerSourceFlags, Me.dgcControlType, Me.dgcActuatorTorqueForce, Me.dgcActuatorRunningTime, Me.dgcProtection, Me.dgcSafetyPosition, Me.dgcActuatorAuxSwitches, Me.dgcActuatorClosingPressure})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvActuators.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvActuators.IgnoreSelectionChanged = False
        Me.dgvActuators.Location = New System.Drawing.Point(6, 102)
        Me.dgvActuators.Name = "dgvActuators"
        Me.dgvActuators.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActuators.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvActuators.RowHeadersVisible = False
        Me.dgvActuators.RowTemplate.Height = 28
        Me.dgvActuators.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvActuators.Size = New System.Drawing.Size(1182, 258)
        Me.dgvActuators.TabIndex = 46
        '
        'dgcActuatorPartNumber
        '
        Me.dgcActuatorPartNumber.DataPropertyName = "ActuatorMfgPartNumber"
        Me.dgcActuatorPartNumber.HeaderText = "Part Number"
        Me.dgcActuatorPartNumber.MinimumWidth = 40
        Me.dgcActuatorPartNumber.Name = "dgcActuatorPartNumber"
        Me.dgcActuatorPartNumber.ReadOnly = True
        Me.dgcActuatorPartNumber.Width = 84
        '
        'dgcPowerSourceFlags
        '
        Me.dgcPowerSourceFlags.DataPropertyName = "ActuatorPowerSourceFlagsText"
        Me.dgcPowerSourceFlags.HeaderText = "Nominal Voltage"
        Me.dgcPowerSourceFlags.Name = "dgcPowerSourceFlags"
        Me.dgcPowerSourceFlags.ReadOnly = True
        '
        'dgcControlType
        '
        Me.dgcControlType.DataPropertyName = "ActuatorSignalRangeText"
        Me.dgcControlType.HeaderText = "Control Type"
        Me.dgcControlType.Name = "dgcControlType"
        Me.dgcControlType.ReadOnly = True
        Me.dgcControlType.Width = 85
        '
        'dgcActuatorTorqueForce
        '
        Me.dgcActuatorTorqueForce.DataPropertyName = "ActuatorTorqueForceInt"
        Me.dgcActuatorTorqueForce.HeaderText = "Torque/Actuating Force"
        Me.dgcActuatorTorqueForce.Name = "dgcActuatorTorqueForce"
        Me.dgcActuatorTorqueForce.ReadOnly = True
        Me.dgcActuatorTorqueForce.Width = 133
        '
        'dgcActuatorRunningTime
        '
        Me.dgcActuatorRunningTime.DataPropertyName = "ActuatorRunningTimeText"
        Me.dgcActuatorRunningTime.HeaderText = "Running Time / Actuating Time"
        Me.dgcActuatorRunningTime.Name = "dgcActuatorRunningTime"
        Me.dgcActuatorRunningTime.ReadOnly = True
        Me.dgcActuatorRunningTime.Width = 143
        '
        'dgcProtection
        '
        Me.dgcProtection.DataPropertyName = "ActuatorNemaRatingText"
        Me.dgcProtection.HeaderText = "IP Protection"
        Me.dgcProtection.Name = "dgcProtection"
        Me.dgcProtection.ReadOnly = True
        Me.dgcProtection.Width = 86
        '
        'dgcSafetyPosition
        '
        Me.dgcSafetyPosition.DataPropertyName = "ActuatorFailSafePositionFlagsText"
        Me.dgcSafetyPosition.HeaderText = "Safety Position"
        Me.dgcSafetyPosition.Name = "dgcSafetyPosition"
        Me.dgcSafetyPosition.ReadOnly = True
        Me.dgcSafetyPosition.Width = 94
        '
        'dgcActuatorAuxSwitches
        '
        Me.dgcActuatorAuxSwitches.DataPropertyName = "ActuatorAuxSwitchesText"
        Me.dgcActuatorAuxSwitches.HeaderText = "Auxillary Switch(es) Internal"
        Me.dgcActuatorAuxSwitches.Name = "dgcActuatorAuxSwitches"
        Me.dgcActuatorAuxSwitches.ReadOnly = True
        Me.dgcActuatorAuxSwitches.Width = 146
        '
        'dgcActuatorClosingPressure
        '
        Me.dgcActuatorClosingPressure.DataPropertyName = "ActuatorValveCloseOffText"
        Me.dgcActuatorClosingPressure.HeaderText = "Closing Pressure"
        Me.dgcActuatorClosingPressure.Name = "dgcActuatorClosingPressure"
        Me.dgcActuatorClosingPressure.ReadOnly = True
        Me.dgcActuatorClosingPressure.Width = 101
        '
        'lblActuatorSelection
        '
        Me.lblActuatorSelection.AutoSize = True
        Me.lblActuatorSelection.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActuatorSelection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblActuatorSelection.Location = New System.Drawing.Point(13, 16)
        Me.lblActuatorSelection.Name = "lblActuatorSelection"
        Me.lblActuatorSelection.Size = New System.Drawing.Size(122, 14)
        Me.lblActuatorSelection.TabIndex = 45
        Me.lblActuatorSelection.Text = "Actuator Selection"
        '
        'grpValveTypes
        '
        Me.grpValveTypes.BackColor = System.Drawing.Color.White
        Me.grpValveTypes.Controls.Add(Me.btnAddAssemblyManually)
        Me.grpValveTypes.Controls.Add(Me.lblValveTypes)
        Me.grpValveTypes.Controls.Add(Me.cbxPattern)
        Me.grpValveTypes.Controls.Add(Me.lblPattern)
        Me.grpValveTypes.Controls.Add(Me.cbxApplication)
        Me.grpValveTypes.Controls.Add(Me.lblApplication)
        Me.grpValveTypes.Controls.Add(Me.btnClearForm)
        Me.grpValveTypes.Location = New System.Drawing.Point(3, 3)
        Me.grpValveTypes.Name = "grpValveTypes"
        Me.grpValveTypes.Size = New System.Drawing.Size(1194, 267)
        Me.grpValveTypes.TabIndex = 0
        Me.grpValveTypes.TabStop = False
        '
        'btnAddAssemblyManually
        '
        Me.btnAddAssemblyManually.AutoSize = True
        Me.btnAddAssemblyManually.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnAddAssemblyManually.FlatAppearance.BorderSize = 0
        Me.btnAddAssemblyManually.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddAssemblyManually.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnAddAssemblyManually.ForeColor = System.Drawing.Color.White
        Me.btnAddAssemblyManually.Location = New System.Drawing.Point(927, 14)
        Me.btnAddAssemblyManually.Name = "btnAddAssemblyManually"
        Me.btnAddAssemblyManually.Size = New System.Drawing.Size(140, 23)
        Me.btnAddAssemblyManually.TabIndex = 4
        Me.btnAddAssemblyManually.Text = "Manual Selection"
        Me.btnAddAssemblyManually.UseVisualStyleBackColor = False
        '
        'lblValveTypes
        '
        Me.lblValveTypes.AutoSize = True
        Me.lblValveTypes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValveTypes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblValveTypes.Location = New System.Drawing.Point(14, 16)
        Me.lblValveTypes.Name = "lblValveTypes"
        Me.lblValveTypes.Size = New System.Drawing.Size(125, 14)
        Me.lblValveTypes.TabIndex = 1
        Me.lblValveTypes.Text = "Filter By Valve Type"
        '
        'cbxPattern
        '
        Me.cbxPattern.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxPattern.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxPattern.FormattingEnabled = True
        Me.cbxPattern.Location = New System.Drawing.Point(241, 14)
        Me.cbxPattern.Name = "cbxPattern"
        Me.cbxPattern.Size = New System.Drawing.Size(121, 21)
        Me.cbxPattern.TabIndex = 1
        Me.cbxPattern.Tag = "ValvePattern"
        '
        'lblPattern
        '
        Me.lblPattern.Location = New System.Drawing.Point(188, 17)
        Me.lblPattern.Name = "lblPattern"
        Me.lblPattern.Size = New System.Drawing.Size(49, 13)
        Me.lblPattern.TabIndex = 0
        Me.lblPattern.Text = "Pattern:"
        Me.lblPattern.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxApplication
        '
        Me.cbxApplication.FormattingEnabled = True
        Me.cbxApplication.Location = New System.Drawing.Point(465, 14)
        Me.cbxApplication.Name = "cbxApplication"
        Me.cbxApplication.Size = New System.Drawing.Size(146, 21)
        Me.cbxApplication.TabIndex = 3
        '
        'lblApplication
        '
        Me.lblApplication.Location = New System.Drawing.Point(379, 17)
        Me.lblApplication.Name = "lblApplication"
        Me.lblApplication.Size = New System.Drawing.Size(80, 13)
        Me.lblApplication.TabIndex = 2
        Me.lblApplication.Text = "Application:"
        Me.lblApplication.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpApplicationParameters
        '
        Me.grpApplicationParameters.BackColor = System.Drawing.Color.White
        Me.grpApplicationParameters.Controls.Add(Me.lblSequence2)
        Me.grpApplicationParameters.Controls.Add(Me.lblOutletPressureUnits)
        Me.grpApplicationParameters.Controls.Add(Me.lblApplicationParameters)
        Me.grpApplicationParameters.Controls.Add(Me.txtOutletPressure)
        Me.grpApplicationParameters.Controls.Add(Me.btnCalcDifferentialPressure)
        Me.grpApplicationParameters.Controls.Add(Me.lblOutletPressure)
        Me.grpApplicationParameters.Controls.Add(Me.btnCalcFlowS2)
        Me.grpApplicationParameters.Controls.Add(Me.btnCalcFlow2)
        Me.grpApplicationParameters.Controls.Add(Me.lblFlowUnitsS2)
        Me.grpApplicationParameters.Controls.Add(Me.lblFlowUnits)
        Me.grpApplicationParameters.Controls.Add(Me.cbxMediumS2)
        Me.grpApplicationParameters.Controls.Add(Me.cbxPressureUnits)
        Me.grpApplicationParameters.Controls.Add(Me.cbxFlowUnits)
        Me.grpApplicationParameters.Controls.Add(Me.cbxMedium)
        Me.grpApplicationParameters.Controls.Add(Me.lblCvUnitsS2)
        Me.grpApplicationParameters.Controls.Add(Me.lblCvUnits)
        Me.grpApplicationParameters.Controls.Add(Me.lblMediumS2)
        Me.grpApplicationParameters.Controls.Add(Me.lblDiffPressureUnitsS2)
        Me.grpApplicationParameters.Controls.Add(Me.lblMedium)
        Me.grpApplicationParameters.Controls.Add(Me.lblFlowS2)
        Me.grpApplicationParameters.Controls.Add(Me.lblDiffPressureUnits)
        Me.grpApplicationParameters.Controls.Add(Me.lblFlow)
        Me.grpApplicationParameters.Controls.Add(Me.lblDifferentialPressureS2)
        Me.grpApplicationParameters.Controls.Add(Me.btnCalcFlow)
        Me.grpApplicationParameters.Controls.Add(Me.txtCvS2)
        Me.grpApplicationParameters.Controls.Add(Me.lblDifferentialPressure)
        Me.grpApplicationParameters.Controls.Add(Me.txtFlowS2)
        Me.grpApplicationParameters.Controls.Add(Me.txtCv)
        Me.grpApplicationParameters.Controls.Add(Me.txtDiffPressureS2)
        Me.grpApplicationParameters.Controls.Add(Me.txtFlow)
        Me.grpApplicationParameters.Controls.Add(Me.txtDiffPressure)
        Me.grpApplicationParameters.Controls.Add(Me.lblSequence1)
        Me.grpApplicationParameters.Location = New System.Drawing.Point(3, 276)
        Me.grpApplicationParameters.Name = "grpApplicationParameters"
        Me.grpApplicationParameters.Size = New System.Drawing.Size(1194, 106)
        Me.grpApplicationParameters.TabIndex = 2
        Me.grpApplicationParameters.TabStop = False
        '
        'lblSequence2
        '
        Me.lblSequence2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSequence2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSequence2.Location = New System.Drawing.Point(39, 73)
        Me.lblSequence2.Name = "lblSequence2"
        Me.lblSequence2.Size = New System.Drawing.Size(120, 20)
        Me.lblSequence2.TabIndex = 19
        Me.lblSequence2.Text = "Sequence 2"
        Me.lblSequence2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSequence2.Visible = False
        '
        'lblApplicationParameters
        '
        Me.lblApplicationParameters.AutoSize = True
        Me.lblApplicationParameters.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplicationParameters.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblApplicationParameters.Location = New System.Drawing.Point(14, 16)
        Me.lblApplicationParameters.Name = "lblApplicationParameters"
        Me.lblApplicationParameters.Size = New System.Drawing.Size(149, 14)
        Me.lblApplicationParameters.TabIndex = 29
        Me.lblApplicationParameters.Text = "Application Parameters"
        '
        'btnCalcDifferentialPressure
        '
        Me.btnCalcDifferentialPressure.FlatAppearance.BorderSize = 0
        Me.btnCalcDifferentialPressure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalcDifferentialPressure.Image = CType(resources.GetObject("btnCalcDifferentialPressure.Image"), System.Drawing.Image)
        Me.btnCalcDifferentialPressure.Location = New System.Drawing.Point(1164, 71)
        Me.btnCalcDifferentialPressure.Name = "btnCalcDifferentialPressure"
        Me.btnCalcDifferentialPressure.Size = New System.Drawing.Size(24, 24)
        Me.btnCalcDifferentialPressure.TabIndex = 28
        Me.btnCalcDifferentialPressure.UseVisualStyleBackColor = True
        Me.btnCalcDifferentialPressure.Visible = False
        '
        'btnCalcFlowS2
        '
        Me.btnCalcFlowS2.AutoSize = True
        Me.btnCalcFlowS2.FlatAppearance.BorderSize = 0
        Me.btnCalcFlowS2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalcFlowS2.Image = CType(resources.GetObject("btnCalcFlowS2.Image"), System.Drawing.Image)
        Me.btnCalcFlowS2.Location = New System.Drawing.Point(575, 67)
        Me.btnCalcFlowS2.Name = "btnCalcFlowS2"
        Me.btnCalcFlowS2.Size = New System.Drawing.Size(31, 31)
        Me.btnCalcFlowS2.TabIndex = 14
        Me.btnCalcFlowS2.UseVisualStyleBackColor = True
        Me.btnCalcFlowS2.Visible = False
        '
        'btnCalcFlow2
        '
        Me.btnCalcFlow2.AutoSize = True
        Me.btnCalcFlow2.FlatAppearance.BorderSize = 0
        Me.btnCalcFlow2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalcFlow2.Image = CType(resources.GetObject("btnCalcFlow2.Image"), System.Drawing.Image)
        Me.btnCalcFlow2.Location = New System.Drawing.Point(455, 36)
        Me.btnCalcFlow2.Name = "btnCalcFlow2"
        Me.btnCalcFlow2.Size = New System.Drawing.Size(31, 31)
        Me.btnCalcFlow2.TabIndex = 13
        Me.btnCalcFlow2.UseVisualStyleBackColor = True
        '
        'lblFlowUnitsS2
        '
        Me.lblFlowUnitsS2.AutoSize = True
        Me.lblFlowUnitsS2.Location = New System.Drawing.Point(515, 77)
        Me.lblFlowUnitsS2.Name = "lblFlowUnitsS2"
        Me.lblFlowUnitsS2.Size = New System.Drawing.Size(31, 13)
        Me.lblFlowUnitsS2.TabIndex = 21
        Me.lblFlowUnitsS2.Text = "GPM"
        Me.lblFlowUnitsS2.Visible = False
        '
        'cbxMediumS2
        '
        Me.cbxMediumS2.FormattingEnabled = True
        Me.cbxMediumS2.Location = New System.Drawing.Point(218, 74)
        Me.cbxMediumS2.Name = "cbxMediumS2"
        Me.cbxMediumS2.Size = New System.Drawing.Size(146, 21)
        Me.cbxMediumS2.TabIndex = 5
        Me.cbxMediumS2.Visible = False
        '
        'cbxPressureUnits
        '
        Me.cbxPressureUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPressureUnits.FormattingEnabled = True
        Me.cbxPressureUnits.Location = New System.Drawing.Point(690, 43)
        Me.cbxPressureUnits.Name = "cbxPressureUnits"
        Me.cbxPressureUnits.Size = New System.Drawing.Size(60, 21)
        Me.cbxPressureUnits.TabIndex = 0
        '
        'cbxFlowUnits
        '
        Me.cbxFlowUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFlowUnits.FormattingEnabled = True
        Me.cbxFlowUnits.Location = New System.Drawing.Point(392, 43)
        Me.cbxFlowUnits.Name = "cbxFlowUnits"
        Me.cbxFlowUnits.Size = New System.Drawing.Size(60, 21)
        Me.cbxFlowUnits.TabIndex = 0
        '
        'lblCvUnitsS2
        '
        Me.lblCvUnitsS2.AutoSize = True
        Me.lblCvUnitsS2.Location = New System.Drawing.Point(1022, 77)
        Me.lblCvUnitsS2.Name = "lblCvUnitsS2"
        Me.lblCvUnitsS2.Size = New System.Drawing.Size(23, 13)
        Me.lblCvUnitsS2.TabIndex = 26
        Me.lblCvUnitsS2.Text = "Cv:"
        Me.lblCvUnitsS2.Visible = False
        '
        'lblMediumS2
        '
        Me.lblMediumS2.Location = New System.Drawing.Point(133, 77)
        Me.lblMediumS2.Name = "lblMediumS2"
        Me.lblMediumS2.Size = New System.Drawing.Size(79, 13)
        Me.lblMediumS2.TabIndex = 10
        Me.lblMediumS2.Text = "Medium:"
        Me.lblMediumS2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMediumS2.Visible = False
        '
        'lblDiffPressureUnitsS2
        '
        Me.lblDiffPressureUnitsS2.AutoSize = True
        Me.lblDiffPressureUnitsS2.Location = New System.Drawing.Point(813, 77)
        Me.lblDiffPressureUnitsS2.Name = "lblDiffPressureUnitsS2"
        Me.lblDiffPressureUnitsS2.Size = New System.Drawing.Size(20, 13)
        Me.lblDiffPressureUnitsS2.TabIndex = 23
        Me.lblDiffPressureUnitsS2.Text = "psi"
        Me.lblDiffPressureUnitsS2.Visible = False
        '
        'lblFlowS2
        '
        Me.lblFlowS2.Location = New System.Drawing.Point(375, 77)
        Me.lblFlowS2.Name = "lblFlowS2"
        Me.lblFlowS2.Size = New System.Drawing.Size(64, 13)
        Me.lblFlowS2.TabIndex = 12
        Me.lblFlowS2.Text = "Flow:"
        Me.lblFlowS2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblFlowS2.Visible = False
        '
        'lblDifferentialPressureS2
        '
        Me.lblDifferentialPressureS2.Location = New System.Drawing.Point(621, 77)
        Me.lblDifferentialPressureS2.Name = "lblDifferentialPressureS2"
        Me.lblDifferentialPressureS2.Size = New System.Drawing.Size(116, 13)
        Me.lblDifferentialPressureS2.TabIndex = 15
        Me.lblDifferentialPressureS2.Text = "Differential Pressure:"
        Me.lblDifferentialPressureS2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblDifferentialPressureS2.Visible = False
        '
        'txtCvS2
        '
        Me.txtCvS2.Location = New System.Drawing.Point(957, 74)
        Me.txtCvS2.Name = "txtCvS2"
        Me.txtCvS2.Size = New System.Drawing.Size(59, 20)
        Me.txtCvS2.TabIndex = 8
        Me.txtCvS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCvS2.Visible = False
        '
        'txtFlowS2
        '
        Me.txtFlowS2.Location = New System.Drawing.Point(445, 74)
        Me.txtFlowS2.Name = "txtFlowS2"
        Me.txtFlowS2.Size = New System.Drawing.Size(64, 20)
        Me.txtFlowS2.TabIndex = 6
        Me.txtFlowS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFlowS2.Visible = False
        '
        'txtDiffPressureS2
        '
        Me.txtDiffPressureS2.Location = New System.Drawing.Point(743, 74)
        Me.txtDiffPressureS2.Name = "txtDiffPressureS2"
        Me.txtDiffPressureS2.Size = New System.Drawing.Size(64, 20)
        Me.txtDiffPressureS2.TabIndex = 7
        Me.txtDiffPressureS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiffPressureS2.Visible = False
        '
        'lblSequence1
        '
        Me.lblSequence1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSequence1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSequence1.Location = New System.Drawing.Point(39, 43)
        Me.lblSequence1.Name = "lblSequence1"
        Me.lblSequence1.Size = New System.Drawing.Size(120, 20)
        Me.lblSequence1.TabIndex = 18
        Me.lblSequence1.Text = "Sequence 1"
        Me.lblSequence1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSequence1.Visible = False
        '
        'cbxBodyRating
        '
        Me.cbxBodyRating.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxBodyRating.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxBodyRating.FormattingEnabled = True
        Me.cbxBodyRating.Location = New System.Drawing.Point(400, 31)
        Me.cbxBodyRating.Name = "cbxBodyRating"
        Me.cbxBodyRating.Size = New System.Drawing.Size(109, 21)
        Me.cbxBodyRating.TabIndex = 5
        Me.cbxBodyRating.Tag = "ValveBodyRating"
        '
        'lblBodyRating
        '
        Me.lblBodyRating.AutoSize = True
        Me.lblBodyRating.Location = New System.Drawing.Point(375, 34)
        Me.lblBodyRating.Name = "lblBodyRating"
        Me.lblBodyRating.Size = New System.Drawing.Size(19, 13)
        Me.lblBodyRating.TabIndex = 4
        Me.lblBodyRating.Text = "Ps"
        Me.lblBodyRating.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxMaxTemp
        '
        Me.cbxMaxTemp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxMaxTemp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxMaxTemp.FormattingEnabled = True
        Me.cbxMaxTemp.Location = New System.Drawing.Point(218, 60)
        Me.cbxMaxTemp.Name = "cbxMaxTemp"
        Me.cbxMaxTemp.Size = New System.Drawing.Size(106, 21)
        Me.cbxMaxTemp.TabIndex = 3
        Me.cbxMaxTemp.Tag = "ValveMaxTemp"
        '
        'lblMaxTemp
        '
        Me.lblMaxTemp.Location = New System.Drawing.Point(149, 63)
        Me.lblMaxTemp.Name = "lblMaxTemp"
        Me.lblMaxTemp.Size = New System.Drawing.Size(63, 13)
        Me.lblMaxTemp.TabIndex = 2
        Me.lblMaxTemp.Text = "Max Temp:"
        Me.lblMaxTemp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBodySize
        '
        Me.lblBodySize.AutoSize = True
        Me.lblBodySize.Location = New System.Drawing.Point(591, 61)
        Me.lblBodySize.Name = "lblBodySize"
        Me.lblBodySize.Size = New System.Drawing.Size(23, 13)
        Me.lblBodySize.TabIndex = 6
        Me.lblBodySize.Text = "DN"
        Me.lblBodySize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnClearValveSelection
        '
        Me.btnClearValveSelection.AutoSize = True
        Me.btnClearValveSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClearValveSelection.FlatAppearance.BorderSize = 0
        Me.btnClearValveSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearValveSelection.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnClearValveSelection.ForeColor = System.Drawing.Color.White
        Me.btnClearValveSelection.Location = New System.Drawing.Point(1026, 14)
        Me.btnClearValveSelection.Name = "btnClearValveSelection"
        Me.btnClearValveSelection.Size = New System.Drawing.Size(157, 23)
        Me.btnClearValveSelection.TabIndex = 44
        Me.btnClearValveSelection.Text = "Clear Valve Selection"
        Me.btnClearValveSelection.UseVisualStyleBackColor = False
        '
        'cbxConnection
        '
        Me.cbxConnection.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxConnection.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxConnection.FormattingEnabled = True
        Me.cbxConnection.Location = New System.Drawing.Point(218, 31)
        Me.cbxConnection.Name = "cbxConnection"
        Me.cbxConnection.Size = New System.Drawing.Size(106, 21)
        Me.cbxConnection.TabIndex = 1
        Me.cbxConnection.Tag = "ValveConnection"
        '
        'cbxBodySize
        '
        Me.cbxBodySize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxBodySize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxBodySize.FormattingEnabled = True
        Me.cbxBodySize.Location = New System.Drawing.Point(620, 58)
        Me.cbxBodySize.Name = "cbxBodySize"
        Me.cbxBodySize.Size = New System.Drawing.Size(68, 21)
        Me.cbxBodySize.TabIndex = 7
        Me.cbxBodySize.Tag = "ValveBodySize"
        '
        'lblValveConnection
        '
        Me.lblValveConnection.Location = New System.Drawing.Point(139, 34)
        Me.lblValveConnection.Name = "lblValveConnection"
        Me.lblValveConnection.Size = New System.Drawing.Size(73, 13)
        Me.lblValveConnection.TabIndex = 0
        Me.lblValveConnection.Text = "Connection:"
        Me.lblValveConnection.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLeakageRate
        '
        Me.lblLeakageRate.Location = New System.Drawing.Point(712, 63)
        Me.lblLeakageRate.Name = "lblLeakageRate"
        Me.lblLeakageRate.Size = New System.Drawing.Size(162, 13)
        Me.lblLeakageRate.TabIndex = 8
        Me.lblLeakageRate.Text = "Leakage Rate / Leakage Class:"
        Me.lblLeakageRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValveSelection
        '
        Me.lblValveSelection.AutoSize = True
        Me.lblValveSelection.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValveSelection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblValveSelection.Location = New System.Drawing.Point(13, 16)
        Me.lblValveSelection.Name = "lblValveSelection"
        Me.lblValveSelection.Size = New System.Drawing.Size(99, 14)
        Me.lblValveSelection.TabIndex = 25
        Me.lblValveSelection.Text = "Valve Selection"
        '
        'cbxLeakageRate
        '
        Me.cbxLeakageRate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxLeakageRate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxLeakageRate.FormattingEnabled = True
        Me.cbxLeakageRate.Location = New System.Drawing.Point(880, 60)
        Me.cbxLeakageRate.Name = "cbxLeakageRate"
        Me.cbxLeakageRate.Size = New System.Drawing.Size(250, 21)
        Me.cbxLeakageRate.TabIndex = 9
        '
        'grpValveSelection
        '
        Me.grpValveSelection.BackColor = System.Drawing.Color.White
        Me.grpValveSelection.Controls.Add(Me.cbxOperatingMode)
        Me.grpValveSelection.Controls.Add(Me.lblOperatingMode)
        Me.grpValveSelection.Controls.Add(Me.lblBodyRatingPn)
        Me.grpValveSelection.Controls.Add(Me.cbxBodyRatingPn)
        Me.grpValveSelection.Controls.Add(Me.lblEffectiveDpvS2)
        Me.grpValveSelection.Controls.Add(Me.dgvValvesEffectiveDpvS2)
        Me.grpValveSelection.Controls.Add(Me.dgvValvesGroup)
        Me.grpValveSelection.Controls.Add(Me.dgvValvesEffectiveDpv)
        Me.grpValveSelection.Controls.Add(Me.btnNextValveColumn)
        Me.grpValveSelection.Controls.Add(Me.btnPreviousValveColumn)
        Me.grpValveSelection.Controls.Add(Me.dgvValves)
        Me.grpValveSelection.Controls.Add(Me.lblCondRecommendedKey)
        Me.grpValveSelection.Controls.Add(Me.lblRecommendedKey)
        Me.grpValveSelection.Controls.Add(Me.pnlRecommendedColor)
        Me.grpValveSelection.Controls.Add(Me.pnlCondRecommendedColor)
        Me.grpValveSelection.Controls.Add(Me.lblEffectiveDpv)
        Me.grpValveSelection.Controls.Add(Me.cbxLeakageRate)
        Me.grpValveSelection.Controls.Add(Me.lblValveSelection)
        Me.grpValveSelection.Controls.Add(Me.lblLeakageRate)
        Me.grpValveSelection.Controls.Add(Me.lblValveConnection)
        Me.grpValveSelection.Controls.Add(Me.cbxBodySize)
        Me.grpValveSelection.Controls.Add(Me.cbxConnection)
        Me.grpValveSelection.Controls.Add(Me.btnClearValveSelection)
        Me.grpValveSelection.Controls.Add(Me.lblBodySize)
        Me.grpValveSelection.Controls.Add(Me.lblMaxTemp)
        Me.grpValveSelection.Controls.Add(Me.cbxMaxTemp)
        Me.grpValveSelection.Controls.Add(Me.lblBodyRating)
        Me.grpValveSelection.Controls.Add(Me.cbxBodyRating)
        Me.grpValveSelection.Location = New System.Drawing.Point(3, 388)
        Me.grpValveSelection.Name = "grpValveSelection"
        Me.grpValveSelection.Size = New System.Drawing.Size(1194, 419)
        Me.grpValveSelection.TabIndex = 50
        Me.grpValveSelection.TabStop = False
        '
        'cbxOperatingMode
        '
        Me.cbxOperatingMode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxOperatingMode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxOperatingMode.FormattingEnabled = True
        Me.cbxOperatingMode.Location = New System.Drawing.Point(620, 31)
        Me.cbxOperatingMode.Name = "cbxOperatingMode"
        Me.cbxOperatingMode.Size = New System.Drawing.Size(130, 21)
        Me.cbxOperatingMode.TabIndex = 60
        Me.cbxOperatingMode.Tag = "ValveBodySize"
        '
        'lblOperatingMode
        '
        Me.lblOperatingMode.AutoSize = True
        Me.lblOperatingMode.Location = New System.Drawing.Point(531, 34)
        Me.lblOperatingMode.Name = "lblOperatingMode"
        Me.lblOperatingMode.Size = New System.Drawing.Size(83, 13)
        Me.lblOperatingMode.TabIndex = 59
        Me.lblOperatingMode.Text = "Operating Mode"
        Me.lblOperatingMode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBodyRatingPn
        '
        Me.lblBodyRatingPn.AutoSize = True
        Me.lblBodyRatingPn.Location = New System.Drawing.Point(372, 63)
        Me.lblBodyRatingPn.Name = "lblBodyRatingPn"
        Me.lblBodyRatingPn.Size = New System.Drawing.Size(22, 13)
        Me.lblBodyRatingPn.TabIndex = 58
        Me.lblBodyRatingPn.Text = "PN"
        Me.lblBodyRatingPn.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxBodyRatingPn
        '
        Me.cbxBodyRatingPn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxBodyRatingPn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxBodyRatingPn.FormattingEnabled = True
        Me.cbxBodyRatingPn.Location = New System.Drawing.Point(400, 60)
        Me.cbxBodyRatingPn.Name = "cbxBodyRatingPn"
        Me.cbxBodyRatingPn.Size = New System.Drawing.Size(109, 21)
        Me.cbxBodyRatingPn.TabIndex = 57
        Me.cbxBodyRatingPn.Tag = "ValveBodyRating"
        '
        'lblEffectiveDpvS2
        '
        Me.lblEffectiveDpvS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEffectiveDpvS2.Location = New System.Drawing.Point(66, 395)
        Me.lblEffectiveDpvS2.Name = "lblEffectiveDpvS2"
        Me.lblEffectiveDpvS2.Size = New System.Drawing.Size(230, 13)
        Me.lblEffectiveDpvS2.TabIndex = 56
        Me.lblEffectiveDpvS2.Text = "Effective Dpv:"
        Me.lblEffectiveDpvS2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblEffectiveDpvS2.Visible = False
        '
        'dgvValvesEffectiveDpvS2
        '
        Me.dgvValvesEffectiveDpvS2.AllowUserToAddRows = False
        Me.dgvValvesEffectiveDpvS2.AllowUserToDeleteRows = False
        Me.dgvValvesEffectiveDpvS2.AllowUserToResizeColumns = False
        Me.dgvValvesEffectiveDpvS2.AllowUserToResizeRows = False
        Me.dgvValvesEffectiveDpvS2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValvesEffectiveDpvS2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvValvesEffectiveDpvS2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvValvesEffectiveDpvS2.ColumnHeadersVisible = False
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvValvesEffectiveDpvS2.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvValvesEffectiveDpvS2.IgnoreSelectionChanged = False
        Me.dgvValvesEffectiveDpvS2.Location = New System.Drawing.Point(302, 389)
        Me.dgvValvesEffectiveDpvS2.Name = "dgvValvesEffectiveDpvS2"
        Me.dgvValvesEffectiveDpvS2.ReadOnly = True
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValvesEffectiveDpvS2.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvValvesEffectiveDpvS2.RowHeadersVisible = False
        Me.dgvValvesEffectiveDpvS2.RowTemplate.Height = 28
        Me.dgvValvesEffectiveDpvS2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvValvesEffectiveDpvS2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvValvesEffectiveDpvS2.Size = New System.Drawing.Size(886, 24)
        Me.dgvValvesEffectiveDpvS2.TabIndex = 55
        Me.dgvValvesEffectiveDpvS2.Visible = False
        '
        'dgvValvesGroup
        '
        Me.dgvValvesGroup.AllowUserToAddRows = False
        Me.dgvValvesGroup.AllowUserToDeleteRows = False
        Me.dgvValvesGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvValvesGroup.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvValvesGroup.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValvesGroup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvValvesGroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvValvesGroup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcValveType, Me.dgcPattern, Me.dgcBodyRating, Me.dgcBodyFlangePN, Me.dgcMaxTemp, Me.dgcTrim})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvValvesGroup.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvValvesGroup.IgnoreSelectionChanged = False
        Me.dgvValvesGroup.Location = New System.Drawing.Point(6, 127)
        Me.dgvValvesGroup.Name = "dgvValvesGroup"
        Me.dgvValvesGroup.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValvesGroup.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvValvesGroup.RowHeadersVisible = False
        Me.dgvValvesGroup.RowTemplate.Height = 28
        Me.dgvValvesGroup.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvValvesGroup.Size = New System.Drawing.Size(297, 242)
        Me.dgvValvesGroup.TabIndex = 0
        '
        'dgcValveType
        '
        Me.dgcValveType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgcValveType.DataPropertyName = "ValveBodyStyleText"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcValveType.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcValveType.HeaderText = "Type"
        Me.dgcValveType.MinimumWidth = 45
        Me.dgcValveType.Name = "dgcValveType"
        Me.dgcValveType.ReadOnly = True
        Me.dgcValveType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcValveType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcValveType.Width = 45
        '
        'dgcPattern
        '
        Me.dgcPattern.DataPropertyName = "ValvePatternText"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcPattern.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcPattern.HeaderText = "Pattern"
        Me.dgcPattern.Name = "dgcPattern"
        Me.dgcPattern.ReadOnly = True
        Me.dgcPattern.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcPattern.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcPattern.Width = 47
        '
        'dgcBodyRating
        '
        Me.dgcBodyRating.DataPropertyName = "ValveBodyRatingPsText"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcBodyRating.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcBodyRating.HeaderText = "ps"
        Me.dgcBodyRating.Name = "dgcBodyRating"
        Me.dgcBodyRating.ReadOnly = True
        Me.dgcBodyRating.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcBodyRating.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcBodyRating.Width = 24
        '
        'dgcBodyFlangePN
        '
        Me.dgcBodyFlangePN.DataPropertyName = "ValveBodyRatingPnText"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcBodyFlangePN.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcBodyFlangePN.HeaderText = "Flange PN"
        Me.dgcBodyFlangePN.Name = "dgcBodyFlangePN"
        Me.dgcBodyFlangePN.ReadOnly = True
        Me.dgcBodyFlangePN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcBodyFlangePN.Width = 63
        '
        'dgcMaxTemp
        '
        Me.dgcMaxTemp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgcMaxTemp.DataPropertyName = "ValveMaxTempText"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcMaxTemp.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcMaxTemp.HeaderText = "Max Temp"
        Me.dgcMaxTemp.Name = "dgcMaxTemp"
        Me.dgcMaxTemp.ReadOnly = True
        Me.dgcMaxTemp.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcMaxTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgcTrim
        '
        Me.dgcTrim.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgcTrim.DataPropertyName = "ValveBodyTrimText"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcTrim.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcTrim.HeaderText = "Trim"
        Me.dgcTrim.Name = "dgcTrim"
        Me.dgcTrim.ReadOnly = True
        Me.dgcTrim.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcTrim.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcTrim.Visible = False
        '
        'dgvValvesEffectiveDpv
        '
        Me.dgvValvesEffectiveDpv.AllowUserToAddRows = False
        Me.dgvValvesEffectiveDpv.AllowUserToDeleteRows = False
        Me.dgvValvesEffectiveDpv.AllowUserToResizeColumns = False
        Me.dgvValvesEffectiveDpv.AllowUserToResizeRows = False
        Me.dgvValvesEffectiveDpv.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValvesEffectiveDpv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvValvesEffectiveDpv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvValvesEffectiveDpv.ColumnHeadersVisible = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvValvesEffectiveDpv.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvValvesEffectiveDpv.IgnoreSelectionChanged = False
        Me.dgvValvesEffectiveDpv.Location = New System.Drawing.Point(302, 368)
        Me.dgvValvesEffectiveDpv.Name = "dgvValvesEffectiveDpv"
        Me.dgvValvesEffectiveDpv.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValvesEffectiveDpv.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvValvesEffectiveDpv.RowHeadersVisible = False
        Me.dgvValvesEffectiveDpv.RowTemplate.Height = 28
        Me.dgvValvesEffectiveDpv.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvValvesEffectiveDpv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvValvesEffectiveDpv.Size = New System.Drawing.Size(886, 24)
        Me.dgvValvesEffectiveDpv.TabIndex = 50
        '
        'btnNextValveColumn
        '
        Me.btnNextValveColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextValveColumn.Location = New System.Drawing.Point(1160, 94)
        Me.btnNextValveColumn.Name = "btnNextValveColumn"
        Me.btnNextValveColumn.Size = New System.Drawing.Size(28, 20)
        Me.btnNextValveColumn.TabIndex = 46
        Me.btnNextValveColumn.Text = ">>"
        Me.btnNextValveColumn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNextValveColumn.UseVisualStyleBackColor = True
        '
        'btnPreviousValveColumn
        '
        Me.btnPreviousValveColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreviousValveColumn.Location = New System.Drawing.Point(302, 94)
        Me.btnPreviousValveColumn.Name = "btnPreviousValveColumn"
        Me.btnPreviousValveColumn.Size = New System.Drawing.Size(28, 20)
        Me.btnPreviousValveColumn.TabIndex = 45
        Me.btnPreviousValveColumn.Text = "<<"
        Me.btnPreviousValveColumn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPreviousValveColumn.UseVisualStyleBackColor = True
        '
        'dgvValves
        '
        Me.dgvValves.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValves.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvValves.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvValves.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvValves.IgnoreSelectionChanged = False
        Me.dgvValves.Location = New System.Drawing.Point(302, 114)
        Me.dgvValves.Name = "dgvValves"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValves.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.dgvValves.RowTemplate.Height = 28
        Me.dgvValves.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvValves.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvValves.Size = New System.Drawing.Size(886, 255)
        Me.dgvValves.TabIndex = 48
        '
        'lblCondRecommendedKey
        '
        Me.lblCondRecommendedKey.AutoSize = True
        Me.lblCondRecommendedKey.Location = New System.Drawing.Point(44, 105)
        Me.lblCondRecommendedKey.Name = "lblCondRecommendedKey"
        Me.lblCondRecommendedKey.Size = New System.Drawing.Size(141, 13)
        Me.lblCondRecommendedKey.TabIndex = 51
        Me.lblCondRecommendedKey.Text = "Conditionally Recommended"
        '
        'lblRecommendedKey
        '
        Me.lblRecommendedKey.AutoSize = True
        Me.lblRecommendedKey.Location = New System.Drawing.Point(44, 90)
        Me.lblRecommendedKey.Name = "lblRecommendedKey"
        Me.lblRecommendedKey.Size = New System.Drawing.Size(126, 13)
        Me.lblRecommendedKey.TabIndex = 52
        Me.lblRecommendedKey.Text = "Recommended Selection"
        '
        'pnlRecommendedColor
        '
        Me.pnlRecommendedColor.BackColor = System.Drawing.Color.LightGreen
        Me.pnlRecommendedColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRecommendedColor.Location = New System.Drawing.Point(23, 91)
        Me.pnlRecommendedColor.Name = "pnlRecommendedColor"
        Me.pnlRecommendedColor.Size = New System.Drawing.Size(15, 11)
        Me.pnlRecommendedColor.TabIndex = 53
        '
        'pnlCondRecommendedColor
        '
        Me.pnlCondRecommendedColor.BackColor = System.Drawing.Color.Orange
        Me.pnlCondRecommendedColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCondRecommendedColor.Location = New System.Drawing.Point(23, 106)
        Me.pnlCondRecommendedColor.Name = "pnlCondRecommendedColor"
        Me.pnlCondRecommendedColor.Size = New System.Drawing.Size(15, 11)
        Me.pnlCondRecommendedColor.TabIndex = 54
        '
        'lblEffectiveDpv
        '
        Me.lblEffectiveDpv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEffectiveDpv.Location = New System.Drawing.Point(66, 375)
        Me.lblEffectiveDpv.Name = "lblEffectiveDpv"
        Me.lblEffectiveDpv.Size = New System.Drawing.Size(230, 13)
        Me.lblEffectiveDpv.TabIndex = 49
        Me.lblEffectiveDpv.Text = "Effective Dpv:"
        Me.lblEffectiveDpv.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ValveBodyStyleText"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn1.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 45
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "ValvePatternText"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn2.HeaderText = "Pattern"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 47
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "ValveBodyRatingPsText"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn3.HeaderText = "ps"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 24
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ValveBodyRatingPnText"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn4.HeaderText = "Flange PN"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 63
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "ValveMaxTempText"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn5.HeaderText = "Max Temp"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "ValveBodyTrimText"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn6.HeaderText = "Trim"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "ActuatorPowerSourceFlagsText"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Nominal Voltage"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "ActuatorSignalRangeText"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Control Type"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 85
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "ActuatorTorqueForceInt"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Torque/Actuating Force"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 133
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "ActuatorRunningTimeText"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Running Time / Actuating Time"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 143
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "ActuatorNemaRatingText"
        Me.DataGridViewTextBoxColumn11.HeaderText = "IP Protection"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 86
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "ActuatorFailSafePositionFlagsText"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Safety Position"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 94
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "ActuatorAuxSwitchesText"
        Me.DataGridViewTextBoxColumn13.HeaderText = "Auxillary Switch(es) Internal"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 146
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "ActuatorValveCloseOffText"
        Me.DataGridViewTextBoxColumn14.HeaderText = "Closing Pressure"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 101
        '
        'uctWaterAssemblyPartSelectionV3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpActuatorSelection)
        Me.Controls.Add(Me.grpValveSelection)
        Me.Controls.Add(Me.grpApplicationParameters)
        Me.Controls.Add(Me.grpValveTypes)
        Me.Name = "uctWaterAssemblyPartSelectionV3"
        Me.Size = New System.Drawing.Size(1200, 1215)
        Me.grpActuatorSelection.ResumeLayout(False)
        Me.grpActuatorSelection.PerformLayout()
        CType(Me.dgvActuators, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpValveTypes.ResumeLayout(False)
        Me.grpValveTypes.PerformLayout()
        Me.grpApplicationParameters.ResumeLayout(False)
        Me.grpApplicationParameters.PerformLayout()
        Me.grpValveSelection.ResumeLayout(False)
        Me.grpValveSelection.PerformLayout()
        CType(Me.dgvValvesEffectiveDpvS2, System.ComponentModel.ISupportInitialize).EndInit()
        ' Mono checks the columns' sort mode when SelectionMode is set, so it follows them.
        Me.dgvValvesGroup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
        CType(Me.dgvValvesGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvValvesEffectiveDpv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvValves, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
