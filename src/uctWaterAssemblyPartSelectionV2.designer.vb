Partial Class uctWaterAssemblyPartSelectionV2
    Inherits Aldenor.Dalvirix.DalvirixPartSelector

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uctWaterAssemblyPartSelectionV2))
        Me.grpActuatorSelectionX = New System.Windows.Forms.GroupBox()
        Me.lblActuatorSelection = New System.Windows.Forms.Label()
        Me.btnUpdateSchedule = New System.Windows.Forms.Button()
        Me.btnAddToSchedule = New System.Windows.Forms.Button()
        Me.dgvActuators = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgcActuatorPartNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActuatorTorqueForce = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcProtection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAssemblyListPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbxFailPosition = New System.Windows.Forms.ComboBox()
        Me.lblFailPosition = New System.Windows.Forms.Label()
        Me.lblActuatorParameters = New System.Windows.Forms.Label()
        Me.btnClearActuatorSelection = New System.Windows.Forms.Button()
        Me.cbxSafetyFunction = New System.Windows.Forms.ComboBox()
        Me.lblSafetyFunction = New System.Windows.Forms.Label()
        Me.cbxCloseOff = New System.Windows.Forms.ComboBox()
        Me.lblCloseOff = New System.Windows.Forms.Label()
        Me.cbxActuatorSignalRange = New System.Windows.Forms.ComboBox()
        Me.lblControlType = New System.Windows.Forms.Label()
        Me.cbxAuxSwitch = New System.Windows.Forms.ComboBox()
        Me.lblAuxillarySwitch = New System.Windows.Forms.Label()
        Me.cbxPowerSource = New System.Windows.Forms.ComboBox()
        Me.lblNominalVoltage = New System.Windows.Forms.Label()
        Me.cbxNemaRating = New System.Windows.Forms.ComboBox()
        Me.lblProtection = New System.Windows.Forms.Label()
        Me.btnAddAssemblyManually = New System.Windows.Forms.Button()
        Me.lnkPivEnergyModeling = New System.Windows.Forms.LinkLabel()
        Me.grpValveSelectionX = New System.Windows.Forms.GroupBox()
        Me.lblCharacterizingDisc = New System.Windows.Forms.Label()
        Me.lblValveSelection = New System.Windows.Forms.Label()
        Me.pnlCondRecommendedColor = New System.Windows.Forms.Panel()
        Me.pnlRecommendedColor = New System.Windows.Forms.Panel()
        Me.lblRecommendedKey = New System.Windows.Forms.Label()
        Me.lblCondRecommendedKey = New System.Windows.Forms.Label()
        Me.lblEffectiveDpv = New System.Windows.Forms.Label()
        Me.dgvValvesEffectiveDpv = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.btnNextValveColumn = New System.Windows.Forms.Button()
        Me.btnPreviousValveColumn = New System.Windows.Forms.Button()
        Me.dgvValves = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.colValveTypeSort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValvePatternSort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValveRatingSort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValveMaxTempSort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValveTrimSort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValvesGroup = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgcValveType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPattern = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBodyRating = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMaxTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTrim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnClearValveSelection = New System.Windows.Forms.Button()
        Me.cbxPipeSize = New System.Windows.Forms.ComboBox()
        Me.lblPipeSize = New System.Windows.Forms.Label()
        Me.cbxBodySize = New System.Windows.Forms.ComboBox()
        Me.lblBodySize = New System.Windows.Forms.Label()
        Me.cbxMaxTemp = New System.Windows.Forms.ComboBox()
        Me.cbxBodyRating = New System.Windows.Forms.ComboBox()
        Me.lblBodyRating = New System.Windows.Forms.Label()
        Me.cbxValveBodyTrim = New System.Windows.Forms.ComboBox()
        Me.lblTrim = New System.Windows.Forms.Label()
        Me.lblMaxTemp = New System.Windows.Forms.Label()
        Me.cbxPattern = New System.Windows.Forms.ComboBox()
        Me.lblPattern = New System.Windows.Forms.Label()
        Me.cbxConnection = New System.Windows.Forms.ComboBox()
        Me.lblValveConnection = New System.Windows.Forms.Label()
        Me.grpValveTypesX = New System.Windows.Forms.GroupBox()
        Me.lblValveTypes = New System.Windows.Forms.Label()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.grpApplicationParametersX = New System.Windows.Forms.GroupBox()
        Me.lblSteamDisclaimer = New System.Windows.Forms.Label()
        Me.lblSequence2 = New System.Windows.Forms.Label()
        Me.btnCalcDifferentialPressureS2 = New System.Windows.Forms.Button()
        Me.lblFlowUnitsS2 = New System.Windows.Forms.Label()
        Me.lblCvUnitsS2 = New System.Windows.Forms.Label()
        Me.lblDiffPressureUnitsS2 = New System.Windows.Forms.Label()
        Me.btnCalcFlowS2 = New System.Windows.Forms.Button()
        Me.txtCvS2 = New System.Windows.Forms.TextBox()
        Me.txtDiffPressureS2 = New System.Windows.Forms.TextBox()
        Me.txtFlowS2 = New System.Windows.Forms.TextBox()
        Me.lblDifferentialPressureS2 = New System.Windows.Forms.Label()
        Me.lblFlowS2 = New System.Windows.Forms.Label()
        Me.cbxMediumS2 = New System.Windows.Forms.ComboBox()
        Me.lblMediumS2 = New System.Windows.Forms.Label()
        Me.lblApplicationParameters = New System.Windows.Forms.Label()
        Me.btnCalcDifferentialPressure = New System.Windows.Forms.Button()
        Me.lblFlowUnits = New System.Windows.Forms.Label()
        Me.lblCvUnits = New System.Windows.Forms.Label()
        Me.lblDiffPressureUnits = New System.Windows.Forms.Label()
        Me.btnCalcFlow2 = New System.Windows.Forms.Button()
        Me.txtCv = New System.Windows.Forms.TextBox()
        Me.txtDiffPressure = New System.Windows.Forms.TextBox()
        Me.txtFlow = New System.Windows.Forms.TextBox()
        Me.lblDifferentialPressure = New System.Windows.Forms.Label()
        Me.lblFlow = New System.Windows.Forms.Label()
        Me.cbxApplication = New System.Windows.Forms.ComboBox()
        Me.lblApplication = New System.Windows.Forms.Label()
        Me.cbxControl = New System.Windows.Forms.ComboBox()
        Me.lblControl = New System.Windows.Forms.Label()
        Me.cbxMedium = New System.Windows.Forms.ComboBox()
        Me.lblMedium = New System.Windows.Forms.Label()
        Me.lblSequence1 = New System.Windows.Forms.Label()
        Me.btnQuickQuote = New System.Windows.Forms.Button()
        Me.grpValveParameters = New System.Windows.Forms.GroupBox()
        Me.lblValveParameters = New System.Windows.Forms.Label()
        Me.grpActuatorParameters = New System.Windows.Forms.GroupBox()
        Me.lblTemperatureSensorWells = New System.Windows.Forms.Label()
        Me.grpActuatorSelectionX.SuspendLayout()
        CType(Me.dgvActuators, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpValveSelectionX.SuspendLayout()
        CType(Me.dgvValvesEffectiveDpv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvValves, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvValvesGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpValveTypesX.SuspendLayout()
        Me.grpApplicationParametersX.SuspendLayout()
        Me.grpValveParameters.SuspendLayout()
        Me.grpActuatorParameters.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpActuatorSelectionX
        '
        Me.grpActuatorSelectionX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpActuatorSelectionX.BackColor = System.Drawing.Color.White
        Me.grpActuatorSelectionX.Controls.Add(Me.lblActuatorSelection)
        Me.grpActuatorSelectionX.Controls.Add(Me.btnUpdateSchedule)
        Me.grpActuatorSelectionX.Controls.Add(Me.btnAddToSchedule)
        Me.grpActuatorSelectionX.Controls.Add(Me.dgvActuators)
        Me.grpActuatorSelectionX.Location = New System.Drawing.Point(3, 798)
        Me.grpActuatorSelectionX.Name = "grpActuatorSelectionX"
        Me.grpActuatorSelectionX.Size = New System.Drawing.Size(1194, 239)
        Me.grpActuatorSelectionX.TabIndex = 38
        Me.grpActuatorSelectionX.TabStop = False
        '
        'lblActuatorSelection
        '
        Me.lblActuatorSelection.AutoSize = True
        Me.lblActuatorSelection.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActuatorSelection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblActuatorSelection.Location = New System.Drawing.Point(18, 16)
        Me.lblActuatorSelection.Name = "lblActuatorSelection"
        Me.lblActuatorSelection.Size = New System.Drawing.Size(122, 14)
        Me.lblActuatorSelection.TabIndex = 26
        Me.lblActuatorSelection.Text = "Actuator Selection"
        '
        'btnUpdateSchedule
        '
        Me.btnUpdateSchedule.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateSchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnUpdateSchedule.Enabled = False
        Me.btnUpdateSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateSchedule.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateSchedule.ForeColor = System.Drawing.Color.White
        Me.btnUpdateSchedule.Location = New System.Drawing.Point(952, 207)
        Me.btnUpdateSchedule.Name = "btnUpdateSchedule"
        Me.btnUpdateSchedule.Size = New System.Drawing.Size(116, 23)
        Me.btnUpdateSchedule.TabIndex = 16
        Me.btnUpdateSchedule.Text = "Update Schedule"
        Me.btnUpdateSchedule.UseVisualStyleBackColor = False
        '
        'btnAddToSchedule
        '
        Me.btnAddToSchedule.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddToSchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnAddToSchedule.Enabled = False
        Me.btnAddToSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddToSchedule.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddToSchedule.ForeColor = System.Drawing.Color.White
        Me.btnAddToSchedule.Location = New System.Drawing.Point(1074, 207)
        Me.btnAddToSchedule.Name = "btnAddToSchedule"
        Me.btnAddToSchedule.Size = New System.Drawing.Size(114, 23)
        Me.btnAddToSchedule.TabIndex = 15
        Me.btnAddToSchedule.Text = "Add To Schedule"
        Me.btnAddToSchedule.UseVisualStyleBackColor = False
        '
        'dgvActuators
        '
        Me.dgvActuators.AllowUserToAddRows = False
        Me.dgvActuators.AllowUserToDeleteRows = False
        Me.dgvActuators.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvActuators.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvActuators.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActuators.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvActuators.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvActuators.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcActuatorPartNumber, Me.dgcActuatorTorqueForce, Me.dgcControl, Me.dgcProtection, Me.dgcAssemblyListPrice})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvActuators.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvActuators.EnableHeadersVisualStyles = False
        Me.dgvActuators.IgnoreSelectionChanged = False
        Me.dgvActuators.Location = New System.Drawing.Point(6, 42)
        Me.dgvActuators.Name = "dgvActuators"
        Me.dgvActuators.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActuators.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvActuators.RowHeadersVisible = False
        Me.dgvActuators.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvActuators.Size = New System.Drawing.Size(1182, 159)
        Me.dgvActuators.TabIndex = 14
        '
        'dgcActuatorPartNumber
        '
        Me.dgcActuatorPartNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcActuatorPartNumber.DataPropertyName = "ActuatorMfgPartNumber"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcActuatorPartNumber.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcActuatorPartNumber.HeaderText = "Part Number"
        Me.dgcActuatorPartNumber.MinimumWidth = 40
        Me.dgcActuatorPartNumber.Name = "dgcActuatorPartNumber"
        Me.dgcActuatorPartNumber.ReadOnly = True
        Me.dgcActuatorPartNumber.Width = 250
        '
        'dgcActuatorTorqueForce
        '
        Me.dgcActuatorTorqueForce.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcActuatorTorqueForce.DataPropertyName = "ActuatorTorqueForce"
        Me.dgcActuatorTorqueForce.HeaderText = "Torque/Force"
        Me.dgcActuatorTorqueForce.Name = "dgcActuatorTorqueForce"
        Me.dgcActuatorTorqueForce.ReadOnly = True
        Me.dgcActuatorTorqueForce.Width = 150
        '
        'dgcControl
        '
        Me.dgcControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcControl.DataPropertyName = "ActuatorSignalRangeText"
        Me.dgcControl.HeaderText = "Control"
        Me.dgcControl.Name = "dgcControl"
        Me.dgcControl.ReadOnly = True
        Me.dgcControl.Width = 150
        '
        'dgcProtection
        '
        Me.dgcProtection.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcProtection.DataPropertyName = "ActuatorNemaRatingText"
        Me.dgcProtection.HeaderText = "Nema Rating"
        Me.dgcProtection.Name = "dgcProtection"
        Me.dgcProtection.ReadOnly = True
        Me.dgcProtection.Width = 150
        '
        'dgcAssemblyListPrice
        '
        Me.dgcAssemblyListPrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgcAssemblyListPrice.DataPropertyName = "ListPrice"
        DataGridViewCellStyle7.Format = "C2"
        Me.dgcAssemblyListPrice.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcAssemblyListPrice.HeaderText = "Assembly Base List Price"
        Me.dgcAssemblyListPrice.Name = "dgcAssemblyListPrice"
        Me.dgcAssemblyListPrice.ReadOnly = True
        '
        'cbxFailPosition
        '
        Me.cbxFailPosition.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxFailPosition.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxFailPosition.FormattingEnabled = True
        Me.cbxFailPosition.Location = New System.Drawing.Point(889, 66)
        Me.cbxFailPosition.Name = "cbxFailPosition"
        Me.cbxFailPosition.Size = New System.Drawing.Size(109, 21)
        Me.cbxFailPosition.TabIndex = 27
        Me.cbxFailPosition.Visible = False
        '
        'lblFailPosition
        '
        Me.lblFailPosition.Location = New System.Drawing.Point(761, 69)
        Me.lblFailPosition.Name = "lblFailPosition"
        Me.lblFailPosition.Size = New System.Drawing.Size(122, 13)
        Me.lblFailPosition.TabIndex = 26
        Me.lblFailPosition.Text = "Fail Position:"
        Me.lblFailPosition.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblFailPosition.Visible = False
        '
        'lblActuatorParameters
        '
        Me.lblActuatorParameters.AutoSize = True
        Me.lblActuatorParameters.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActuatorParameters.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblActuatorParameters.Location = New System.Drawing.Point(18, 16)
        Me.lblActuatorParameters.Name = "lblActuatorParameters"
        Me.lblActuatorParameters.Size = New System.Drawing.Size(135, 14)
        Me.lblActuatorParameters.TabIndex = 25
        Me.lblActuatorParameters.Text = "Actuator Parameters"
        '
        'btnClearActuatorSelection
        '
        Me.btnClearActuatorSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearActuatorSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClearActuatorSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearActuatorSelection.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearActuatorSelection.ForeColor = System.Drawing.Color.White
        Me.btnClearActuatorSelection.Location = New System.Drawing.Point(1018, 12)
        Me.btnClearActuatorSelection.Name = "btnClearActuatorSelection"
        Me.btnClearActuatorSelection.Size = New System.Drawing.Size(169, 23)
        Me.btnClearActuatorSelection.TabIndex = 17
        Me.btnClearActuatorSelection.Text = "Clear Actuator Selection"
        Me.btnClearActuatorSelection.UseVisualStyleBackColor = False
        '
        'cbxSafetyFunction
        '
        Me.cbxSafetyFunction.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxSafetyFunction.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxSafetyFunction.FormattingEnabled = True
        Me.cbxSafetyFunction.Location = New System.Drawing.Point(403, 39)
        Me.cbxSafetyFunction.Name = "cbxSafetyFunction"
        Me.cbxSafetyFunction.Size = New System.Drawing.Size(109, 21)
        Me.cbxSafetyFunction.TabIndex = 3
        '
        'lblSafetyFunction
        '
        Me.lblSafetyFunction.Location = New System.Drawing.Point(279, 42)
        Me.lblSafetyFunction.Name = "lblSafetyFunction"
        Me.lblSafetyFunction.Size = New System.Drawing.Size(118, 13)
        Me.lblSafetyFunction.TabIndex = 2
        Me.lblSafetyFunction.Text = "Safety Function:"
        Me.lblSafetyFunction.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxCloseOff
        '
        Me.cbxCloseOff.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxCloseOff.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxCloseOff.FormattingEnabled = True
        Me.cbxCloseOff.Location = New System.Drawing.Point(646, 66)
        Me.cbxCloseOff.Name = "cbxCloseOff"
        Me.cbxCloseOff.Size = New System.Drawing.Size(109, 21)
        Me.cbxCloseOff.TabIndex = 13
        '
        'lblCloseOff
        '
        Me.lblCloseOff.Location = New System.Drawing.Point(505, 69)
        Me.lblCloseOff.Name = "lblCloseOff"
        Me.lblCloseOff.Size = New System.Drawing.Size(135, 13)
        Me.lblCloseOff.TabIndex = 12
        Me.lblCloseOff.Text = "Close Off:"
        Me.lblCloseOff.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxActuatorSignalRange
        '
        Me.cbxActuatorSignalRange.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxActuatorSignalRange.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxActuatorSignalRange.FormattingEnabled = True
        Me.cbxActuatorSignalRange.Location = New System.Drawing.Point(143, 39)
        Me.cbxActuatorSignalRange.Name = "cbxActuatorSignalRange"
        Me.cbxActuatorSignalRange.Size = New System.Drawing.Size(109, 21)
        Me.cbxActuatorSignalRange.TabIndex = 11
        '
        'lblControlType
        '
        Me.lblControlType.Location = New System.Drawing.Point(19, 42)
        Me.lblControlType.Name = "lblControlType"
        Me.lblControlType.Size = New System.Drawing.Size(118, 13)
        Me.lblControlType.TabIndex = 10
        Me.lblControlType.Text = "Control Type:"
        Me.lblControlType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxAuxSwitch
        '
        Me.cbxAuxSwitch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxAuxSwitch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxAuxSwitch.FormattingEnabled = True
        Me.cbxAuxSwitch.Location = New System.Drawing.Point(143, 66)
        Me.cbxAuxSwitch.Name = "cbxAuxSwitch"
        Me.cbxAuxSwitch.Size = New System.Drawing.Size(109, 21)
        Me.cbxAuxSwitch.TabIndex = 9
        '
        'lblAuxillarySwitch
        '
        Me.lblAuxillarySwitch.Location = New System.Drawing.Point(6, 69)
        Me.lblAuxillarySwitch.Name = "lblAuxillarySwitch"
        Me.lblAuxillarySwitch.Size = New System.Drawing.Size(131, 13)
        Me.lblAuxillarySwitch.TabIndex = 8
        Me.lblAuxillarySwitch.Text = "Auxillary Switch:"
        Me.lblAuxillarySwitch.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxPowerSource
        '
        Me.cbxPowerSource.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxPowerSource.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxPowerSource.FormattingEnabled = True
        Me.cbxPowerSource.Location = New System.Drawing.Point(403, 66)
        Me.cbxPowerSource.Name = "cbxPowerSource"
        Me.cbxPowerSource.Size = New System.Drawing.Size(109, 21)
        Me.cbxPowerSource.TabIndex = 1
        '
        'lblNominalVoltage
        '
        Me.lblNominalVoltage.Location = New System.Drawing.Point(259, 69)
        Me.lblNominalVoltage.Name = "lblNominalVoltage"
        Me.lblNominalVoltage.Size = New System.Drawing.Size(138, 13)
        Me.lblNominalVoltage.TabIndex = 0
        Me.lblNominalVoltage.Text = "Nominal Voltage:"
        Me.lblNominalVoltage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxNemaRating
        '
        Me.cbxNemaRating.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxNemaRating.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxNemaRating.FormattingEnabled = True
        Me.cbxNemaRating.Location = New System.Drawing.Point(646, 39)
        Me.cbxNemaRating.Name = "cbxNemaRating"
        Me.cbxNemaRating.Size = New System.Drawing.Size(109, 21)
        Me.cbxNemaRating.TabIndex = 7
        '
        'lblProtection
        '
        Me.lblProtection.Location = New System.Drawing.Point(522, 42)
        Me.lblProtection.Name = "lblProtection"
        Me.lblProtection.Size = New System.Drawing.Size(118, 13)
        Me.lblProtection.TabIndex = 6
        Me.lblProtection.Text = "Nema Rating:"
        Me.lblProtection.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnAddAssemblyManually
        '
        Me.btnAddAssemblyManually.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddAssemblyManually.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnAddAssemblyManually.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnAddAssemblyManually.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddAssemblyManually.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAssemblyManually.ForeColor = System.Drawing.Color.White
        Me.btnAddAssemblyManually.Location = New System.Drawing.Point(956, 3)
        Me.btnAddAssemblyManually.Name = "btnAddAssemblyManually"
        Me.btnAddAssemblyManually.Size = New System.Drawing.Size(126, 23)
        Me.btnAddAssemblyManually.TabIndex = 18
        Me.btnAddAssemblyManually.Text = "Manual Selection"
        Me.btnAddAssemblyManually.UseVisualStyleBackColor = False
        '
        'lnkPivEnergyModeling
        '
        Me.lnkPivEnergyModeling.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkPivEnergyModeling.AutoSize = True
        Me.lnkPivEnergyModeling.Location = New System.Drawing.Point(1082, 38)
        Me.lnkPivEnergyModeling.Name = "lnkPivEnergyModeling"
        Me.lnkPivEnergyModeling.Size = New System.Drawing.Size(106, 13)
        Me.lnkPivEnergyModeling.TabIndex = 17
        Me.lnkPivEnergyModeling.TabStop = True
        Me.lnkPivEnergyModeling.Text = "PIV Energy Modeling"
        '
        'grpValveSelectionX
        '
        Me.grpValveSelectionX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpValveSelectionX.BackColor = System.Drawing.Color.White
        Me.grpValveSelectionX.Controls.Add(Me.lblTemperatureSensorWells)
        Me.grpValveSelectionX.Controls.Add(Me.lblCharacterizingDisc)
        Me.grpValveSelectionX.Controls.Add(Me.lblValveSelection)
        Me.grpValveSelectionX.Controls.Add(Me.pnlCondRecommendedColor)
        Me.grpValveSelectionX.Controls.Add(Me.pnlRecommendedColor)
        Me.grpValveSelectionX.Controls.Add(Me.lblRecommendedKey)
        Me.grpValveSelectionX.Controls.Add(Me.lblCondRecommendedKey)
        Me.grpValveSelectionX.Controls.Add(Me.lblEffectiveDpv)
        Me.grpValveSelectionX.Controls.Add(Me.dgvValvesEffectiveDpv)
        Me.grpValveSelectionX.Controls.Add(Me.btnNextValveColumn)
        Me.grpValveSelectionX.Controls.Add(Me.btnPreviousValveColumn)
        Me.grpValveSelectionX.Controls.Add(Me.dgvValves)
        Me.grpValveSelectionX.Controls.Add(Me.dgvValvesGroup)
        Me.grpValveSelectionX.Location = New System.Drawing.Point(3, 535)
        Me.grpValveSelectionX.Name = "grpValveSelectionX"
        Me.grpValveSelectionX.Size = New System.Drawing.Size(1194, 264)
        Me.grpValveSelectionX.TabIndex = 37
        Me.grpValveSelectionX.TabStop = False
        '
        'lblCharacterizingDisc
        '
        Me.lblCharacterizingDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacterizingDisc.ForeColor = System.Drawing.Color.Red
        Me.lblCharacterizingDisc.Location = New System.Drawing.Point(182, 225)
        Me.lblCharacterizingDisc.Name = "lblCharacterizingDisc"
        Me.lblCharacterizingDisc.Size = New System.Drawing.Size(208, 28)
        Me.lblCharacterizingDisc.TabIndex = 25
        Me.lblCharacterizingDisc.Text = "* Valve Has No Characterizing Disc"
        Me.lblCharacterizingDisc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCharacterizingDisc.Visible = False
        '
        'lblValveSelection
        '
        Me.lblValveSelection.AutoSize = True
        Me.lblValveSelection.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValveSelection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblValveSelection.Location = New System.Drawing.Point(18, 16)
        Me.lblValveSelection.Name = "lblValveSelection"
        Me.lblValveSelection.Size = New System.Drawing.Size(99, 14)
        Me.lblValveSelection.TabIndex = 24
        Me.lblValveSelection.Text = "Valve Selection"
        '
        'pnlCondRecommendedColor
        '
        Me.pnlCondRecommendedColor.BackColor = System.Drawing.Color.Orange
        Me.pnlCondRecommendedColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCondRecommendedColor.Location = New System.Drawing.Point(11, 245)
        Me.pnlCondRecommendedColor.Name = "pnlCondRecommendedColor"
        Me.pnlCondRecommendedColor.Size = New System.Drawing.Size(15, 11)
        Me.pnlCondRecommendedColor.TabIndex = 22
        '
        'pnlRecommendedColor
        '
        Me.pnlRecommendedColor.BackColor = System.Drawing.Color.LightGreen
        Me.pnlRecommendedColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRecommendedColor.Location = New System.Drawing.Point(11, 228)
        Me.pnlRecommendedColor.Name = "pnlRecommendedColor"
        Me.pnlRecommendedColor.Size = New System.Drawing.Size(15, 11)
        Me.pnlRecommendedColor.TabIndex = 21
        '
        'lblRecommendedKey
        '
        Me.lblRecommendedKey.AutoSize = True
        Me.lblRecommendedKey.Location = New System.Drawing.Point(32, 227)
        Me.lblRecommendedKey.Name = "lblRecommendedKey"
        Me.lblRecommendedKey.Size = New System.Drawing.Size(126, 13)
        Me.lblRecommendedKey.TabIndex = 20
        Me.lblRecommendedKey.Text = "Recommended Selection"
        '
        'lblCondRecommendedKey
        '
        Me.lblCondRecommendedKey.AutoSize = True
        Me.lblCondRecommendedKey.Location = New System.Drawing.Point(32, 242)
        Me.lblCondRecommendedKey.Name = "lblCondRecommendedKey"
        Me.lblCondRecommendedKey.Size = New System.Drawing.Size(141, 13)
        Me.lblCondRecommendedKey.TabIndex = 19
        Me.lblCondRecommendedKey.Text = "Conditionally Recommended"
        '
        'lblEffectiveDpv
        '
        Me.lblEffectiveDpv.Location = New System.Drawing.Point(323, 229)
        Me.lblEffectiveDpv.Name = "lblEffectiveDpv"
        Me.lblEffectiveDpv.Size = New System.Drawing.Size(146, 13)
        Me.lblEffectiveDpv.TabIndex = 17
        Me.lblEffectiveDpv.Text = "Effective Dpv:"
        Me.lblEffectiveDpv.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblEffectiveDpv.Visible = False
        '
        'dgvValvesEffectiveDpv
        '
        Me.dgvValvesEffectiveDpv.AllowUserToAddRows = False
        Me.dgvValvesEffectiveDpv.AllowUserToDeleteRows = False
        Me.dgvValvesEffectiveDpv.AllowUserToResizeColumns = False
        Me.dgvValvesEffectiveDpv.AllowUserToResizeRows = False
        Me.dgvValvesEffectiveDpv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvValvesEffectiveDpv.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValvesEffectiveDpv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvValvesEffectiveDpv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvValvesEffectiveDpv.ColumnHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvValvesEffectiveDpv.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvValvesEffectiveDpv.IgnoreSelectionChanged = False
        Me.dgvValvesEffectiveDpv.Location = New System.Drawing.Point(475, 222)
        Me.dgvValvesEffectiveDpv.Name = "dgvValvesEffectiveDpv"
        Me.dgvValvesEffectiveDpv.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValvesEffectiveDpv.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvValvesEffectiveDpv.RowHeadersVisible = False
        Me.dgvValvesEffectiveDpv.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvValvesEffectiveDpv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvValvesEffectiveDpv.Size = New System.Drawing.Size(713, 24)
        Me.dgvValvesEffectiveDpv.TabIndex = 18
        Me.dgvValvesEffectiveDpv.Visible = False
        '
        'btnNextValveColumn
        '
        Me.btnNextValveColumn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNextValveColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextValveColumn.Location = New System.Drawing.Point(1160, 35)
        Me.btnNextValveColumn.Name = "btnNextValveColumn"
        Me.btnNextValveColumn.Size = New System.Drawing.Size(28, 20)
        Me.btnNextValveColumn.TabIndex = 14
        Me.btnNextValveColumn.Text = ">>"
        Me.btnNextValveColumn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNextValveColumn.UseVisualStyleBackColor = True
        '
        'btnPreviousValveColumn
        '
        Me.btnPreviousValveColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreviousValveColumn.Location = New System.Drawing.Point(475, 35)
        Me.btnPreviousValveColumn.Name = "btnPreviousValveColumn"
        Me.btnPreviousValveColumn.Size = New System.Drawing.Size(28, 20)
        Me.btnPreviousValveColumn.TabIndex = 13
        Me.btnPreviousValveColumn.Text = "<<"
        Me.btnPreviousValveColumn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPreviousValveColumn.UseVisualStyleBackColor = True
        '
        'dgvValves
        '
        Me.dgvValves.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvValves.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValves.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvValves.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvValves.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colValveTypeSort, Me.colValvePatternSort, Me.colValveRatingSort, Me.colValveMaxTempSort, Me.colValveTrimSort})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvValves.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvValves.EnableHeadersVisualStyles = False
        Me.dgvValves.IgnoreSelectionChanged = False
        Me.dgvValves.Location = New System.Drawing.Point(475, 55)
        Me.dgvValves.Name = "dgvValves"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValves.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvValves.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvValves.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvValves.Size = New System.Drawing.Size(713, 168)
        Me.dgvValves.TabIndex = 16
        '
        'colValveTypeSort
        '
        Me.colValveTypeSort.DataPropertyName = "ValveBodyStyleText"
        Me.colValveTypeSort.HeaderText = "Type"
        Me.colValveTypeSort.Name = "colValveTypeSort"
        Me.colValveTypeSort.Visible = False
        '
        'colValvePatternSort
        '
        Me.colValvePatternSort.DataPropertyName = "ValvePatternText"
        Me.colValvePatternSort.HeaderText = "Pattern"
        Me.colValvePatternSort.Name = "colValvePatternSort"
        Me.colValvePatternSort.Visible = False
        '
        'colValveRatingSort
        '
        Me.colValveRatingSort.DataPropertyName = "ValveBodyRatingText"
        Me.colValveRatingSort.HeaderText = "Body Rating"
        Me.colValveRatingSort.Name = "colValveRatingSort"
        Me.colValveRatingSort.Visible = False
        '
        'colValveMaxTempSort
        '
        Me.colValveMaxTempSort.DataPropertyName = "ValveMaxTempText"
        Me.colValveMaxTempSort.HeaderText = "Max Temp"
        Me.colValveMaxTempSort.Name = "colValveMaxTempSort"
        Me.colValveMaxTempSort.Visible = False
        '
        'colValveTrimSort
        '
        Me.colValveTrimSort.DataPropertyName = "ValveBodyTrimText"
        Me.colValveTrimSort.HeaderText = "Trim"
        Me.colValveTrimSort.Name = "colValveTrimSort"
        Me.colValveTrimSort.Visible = False
        '
        'dgvValvesGroup
        '
        Me.dgvValvesGroup.AllowUserToAddRows = False
        Me.dgvValvesGroup.AllowUserToDeleteRows = False
        Me.dgvValvesGroup.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvValvesGroup.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValvesGroup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvValvesGroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvValvesGroup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcValveType, Me.dgcPattern, Me.dgcBodyRating, Me.dgcMaxTemp, Me.dgcTrim})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvValvesGroup.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvValvesGroup.EnableHeadersVisualStyles = False
        Me.dgvValvesGroup.IgnoreSelectionChanged = False
        Me.dgvValvesGroup.Location = New System.Drawing.Point(3, 68)
        Me.dgvValvesGroup.Name = "dgvValvesGroup"
        Me.dgvValvesGroup.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValvesGroup.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvValvesGroup.RowHeadersVisible = False
        Me.dgvValvesGroup.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvValvesGroup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
        Me.dgvValvesGroup.Size = New System.Drawing.Size(473, 155)
        Me.dgvValvesGroup.TabIndex = 15
        '
        'dgcValveType
        '
        Me.dgcValveType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcValveType.DataPropertyName = "ValveBodyStyleText"
        Me.dgcValveType.HeaderText = "Type"
        Me.dgcValveType.MinimumWidth = 95
        Me.dgcValveType.Name = "dgcValveType"
        Me.dgcValveType.ReadOnly = True
        Me.dgcValveType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcValveType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgcValveType.Width = 95
        '
        'dgcPattern
        '
        Me.dgcPattern.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcPattern.DataPropertyName = "ValvePatternText"
        Me.dgcPattern.HeaderText = "Pattern"
        Me.dgcPattern.Name = "dgcPattern"
        Me.dgcPattern.ReadOnly = True
        Me.dgcPattern.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcPattern.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgcPattern.Width = 95
        '
        'dgcBodyRating
        '
        Me.dgcBodyRating.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcBodyRating.DataPropertyName = "ValveBodyRatingText"
        Me.dgcBodyRating.HeaderText = "PN / Ps"
        Me.dgcBodyRating.Name = "dgcBodyRating"
        Me.dgcBodyRating.ReadOnly = True
        Me.dgcBodyRating.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcBodyRating.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgcBodyRating.Width = 95
        '
        'dgcMaxTemp
        '
        Me.dgcMaxTemp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgcMaxTemp.DataPropertyName = "ValveMaxTempText"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcMaxTemp.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcMaxTemp.HeaderText = "Max Temp"
        Me.dgcMaxTemp.Name = "dgcMaxTemp"
        Me.dgcMaxTemp.ReadOnly = True
        Me.dgcMaxTemp.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcMaxTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgcMaxTemp.Width = 95
        '
        'dgcTrim
        '
        Me.dgcTrim.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgcTrim.DataPropertyName = "ValveBodyTrimText"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcTrim.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcTrim.HeaderText = "Trim"
        Me.dgcTrim.Name = "dgcTrim"
        Me.dgcTrim.ReadOnly = True
        Me.dgcTrim.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcTrim.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'btnClearValveSelection
        '
        Me.btnClearValveSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearValveSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClearValveSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearValveSelection.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearValveSelection.ForeColor = System.Drawing.Color.White
        Me.btnClearValveSelection.Location = New System.Drawing.Point(1031, 12)
        Me.btnClearValveSelection.Name = "btnClearValveSelection"
        Me.btnClearValveSelection.Size = New System.Drawing.Size(157, 23)
        Me.btnClearValveSelection.TabIndex = 23
        Me.btnClearValveSelection.Text = "Clear Valve Selection"
        Me.btnClearValveSelection.UseVisualStyleBackColor = False
        '
        'cbxPipeSize
        '
        Me.cbxPipeSize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxPipeSize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxPipeSize.FormattingEnabled = True
        Me.cbxPipeSize.Location = New System.Drawing.Point(663, 67)
        Me.cbxPipeSize.Name = "cbxPipeSize"
        Me.cbxPipeSize.Size = New System.Drawing.Size(92, 21)
        Me.cbxPipeSize.TabIndex = 3
        '
        'lblPipeSize
        '
        Me.lblPipeSize.Location = New System.Drawing.Point(525, 70)
        Me.lblPipeSize.Name = "lblPipeSize"
        Me.lblPipeSize.Size = New System.Drawing.Size(132, 16)
        Me.lblPipeSize.TabIndex = 2
        Me.lblPipeSize.Text = "Pipe Size:"
        Me.lblPipeSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxBodySize
        '
        Me.cbxBodySize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxBodySize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxBodySize.FormattingEnabled = True
        Me.cbxBodySize.Location = New System.Drawing.Point(663, 40)
        Me.cbxBodySize.Name = "cbxBodySize"
        Me.cbxBodySize.Size = New System.Drawing.Size(92, 21)
        Me.cbxBodySize.TabIndex = 11
        Me.cbxBodySize.Tag = "ValveBodySize"
        '
        'lblBodySize
        '
        Me.lblBodySize.Location = New System.Drawing.Point(570, 43)
        Me.lblBodySize.Name = "lblBodySize"
        Me.lblBodySize.Size = New System.Drawing.Size(87, 13)
        Me.lblBodySize.TabIndex = 10
        Me.lblBodySize.Text = "Body Size:"
        Me.lblBodySize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxMaxTemp
        '
        Me.cbxMaxTemp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxMaxTemp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxMaxTemp.FormattingEnabled = True
        Me.cbxMaxTemp.Location = New System.Drawing.Point(406, 40)
        Me.cbxMaxTemp.Name = "cbxMaxTemp"
        Me.cbxMaxTemp.Size = New System.Drawing.Size(106, 21)
        Me.cbxMaxTemp.TabIndex = 9
        Me.cbxMaxTemp.Tag = "ValveMaxTemp"
        '
        'cbxBodyRating
        '
        Me.cbxBodyRating.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxBodyRating.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxBodyRating.FormattingEnabled = True
        Me.cbxBodyRating.Location = New System.Drawing.Point(406, 67)
        Me.cbxBodyRating.Name = "cbxBodyRating"
        Me.cbxBodyRating.Size = New System.Drawing.Size(106, 21)
        Me.cbxBodyRating.TabIndex = 7
        Me.cbxBodyRating.Tag = "ValveBodyRating"
        '
        'lblBodyRating
        '
        Me.lblBodyRating.Location = New System.Drawing.Point(269, 70)
        Me.lblBodyRating.Name = "lblBodyRating"
        Me.lblBodyRating.Size = New System.Drawing.Size(131, 13)
        Me.lblBodyRating.TabIndex = 6
        Me.lblBodyRating.Text = "Body Rating:"
        Me.lblBodyRating.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxValveBodyTrim
        '
        Me.cbxValveBodyTrim.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxValveBodyTrim.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxValveBodyTrim.FormattingEnabled = True
        Me.cbxValveBodyTrim.Location = New System.Drawing.Point(146, 67)
        Me.cbxValveBodyTrim.Name = "cbxValveBodyTrim"
        Me.cbxValveBodyTrim.Size = New System.Drawing.Size(106, 21)
        Me.cbxValveBodyTrim.TabIndex = 3
        Me.cbxValveBodyTrim.Tag = "ValveBodyTrim"
        '
        'lblTrim
        '
        Me.lblTrim.Location = New System.Drawing.Point(91, 70)
        Me.lblTrim.Name = "lblTrim"
        Me.lblTrim.Size = New System.Drawing.Size(49, 13)
        Me.lblTrim.TabIndex = 2
        Me.lblTrim.Text = "Trim:"
        Me.lblTrim.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMaxTemp
        '
        Me.lblMaxTemp.Location = New System.Drawing.Point(310, 43)
        Me.lblMaxTemp.Name = "lblMaxTemp"
        Me.lblMaxTemp.Size = New System.Drawing.Size(90, 13)
        Me.lblMaxTemp.TabIndex = 8
        Me.lblMaxTemp.Text = "Max Temp:"
        Me.lblMaxTemp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxPattern
        '
        Me.cbxPattern.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxPattern.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxPattern.FormattingEnabled = True
        Me.cbxPattern.Location = New System.Drawing.Point(146, 40)
        Me.cbxPattern.Name = "cbxPattern"
        Me.cbxPattern.Size = New System.Drawing.Size(106, 21)
        Me.cbxPattern.TabIndex = 1
        Me.cbxPattern.Tag = "ValvePattern"
        '
        'lblPattern
        '
        Me.lblPattern.Location = New System.Drawing.Point(91, 43)
        Me.lblPattern.Name = "lblPattern"
        Me.lblPattern.Size = New System.Drawing.Size(49, 13)
        Me.lblPattern.TabIndex = 0
        Me.lblPattern.Text = "Pattern:"
        Me.lblPattern.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxConnection
        '
        Me.cbxConnection.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxConnection.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxConnection.FormattingEnabled = True
        Me.cbxConnection.Location = New System.Drawing.Point(892, 40)
        Me.cbxConnection.Name = "cbxConnection"
        Me.cbxConnection.Size = New System.Drawing.Size(106, 21)
        Me.cbxConnection.TabIndex = 5
        Me.cbxConnection.Tag = "ValveConnection"
        '
        'lblValveConnection
        '
        Me.lblValveConnection.Location = New System.Drawing.Point(761, 43)
        Me.lblValveConnection.Name = "lblValveConnection"
        Me.lblValveConnection.Size = New System.Drawing.Size(125, 13)
        Me.lblValveConnection.TabIndex = 4
        Me.lblValveConnection.Text = "Connection:"
        Me.lblValveConnection.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpValveTypesX
        '
        Me.grpValveTypesX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpValveTypesX.BackColor = System.Drawing.Color.White
        Me.grpValveTypesX.Controls.Add(Me.lblValveTypes)
        Me.grpValveTypesX.Controls.Add(Me.btnClearAll)
        Me.grpValveTypesX.Location = New System.Drawing.Point(3, 32)
        Me.grpValveTypesX.Name = "grpValveTypesX"
        Me.grpValveTypesX.Size = New System.Drawing.Size(1194, 182)
        Me.grpValveTypesX.TabIndex = 34
        Me.grpValveTypesX.TabStop = False
        '
        'lblValveTypes
        '
        Me.lblValveTypes.AutoSize = True
        Me.lblValveTypes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValveTypes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblValveTypes.Location = New System.Drawing.Point(18, 20)
        Me.lblValveTypes.Name = "lblValveTypes"
        Me.lblValveTypes.Size = New System.Drawing.Size(125, 14)
        Me.lblValveTypes.TabIndex = 1
        Me.lblValveTypes.Text = "Filter By Valve Type"
        '
        'btnClearAll
        '
        Me.btnClearAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClearAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAll.ForeColor = System.Drawing.Color.White
        Me.btnClearAll.Location = New System.Drawing.Point(1109, 13)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(75, 23)
        Me.btnClearAll.TabIndex = 0
        Me.btnClearAll.Text = "Clear All"
        Me.btnClearAll.UseVisualStyleBackColor = False
        '
        'grpApplicationParametersX
        '
        Me.grpApplicationParametersX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpApplicationParametersX.BackColor = System.Drawing.Color.White
        Me.grpApplicationParametersX.Controls.Add(Me.lblSteamDisclaimer)
        Me.grpApplicationParametersX.Controls.Add(Me.lblSequence2)
        Me.grpApplicationParametersX.Controls.Add(Me.btnCalcDifferentialPressureS2)
        Me.grpApplicationParametersX.Controls.Add(Me.lblFlowUnitsS2)
        Me.grpApplicationParametersX.Controls.Add(Me.lblCvUnitsS2)
        Me.grpApplicationParametersX.Controls.Add(Me.lblDiffPressureUnitsS2)
        Me.grpApplicationParametersX.Controls.Add(Me.btnCalcFlowS2)
        Me.grpApplicationParametersX.Controls.Add(Me.txtCvS2)
        Me.grpApplicationParametersX.Controls.Add(Me.txtDiffPressureS2)
        Me.grpApplicationParametersX.Controls.Add(Me.txtFlowS2)
        Me.grpApplicationParametersX.Controls.Add(Me.lblDifferentialPressureS2)
        Me.grpApplicationParametersX.Controls.Add(Me.lblFlowS2)
        Me.grpApplicationParametersX.Controls.Add(Me.cbxMediumS2)
        Me.grpApplicationParametersX.Controls.Add(Me.lblMediumS2)
        Me.grpApplicationParametersX.Controls.Add(Me.lblApplicationParameters)
        Me.grpApplicationParametersX.Controls.Add(Me.btnCalcDifferentialPressure)
        Me.grpApplicationParametersX.Controls.Add(Me.lblFlowUnits)
        Me.grpApplicationParametersX.Controls.Add(Me.lblCvUnits)
        Me.grpApplicationParametersX.Controls.Add(Me.lblDiffPressureUnits)
        Me.grpApplicationParametersX.Controls.Add(Me.btnCalcFlow2)
        Me.grpApplicationParametersX.Controls.Add(Me.txtCv)
        Me.grpApplicationParametersX.Controls.Add(Me.txtDiffPressure)
        Me.grpApplicationParametersX.Controls.Add(Me.txtFlow)
        Me.grpApplicationParametersX.Controls.Add(Me.lblDifferentialPressure)
        Me.grpApplicationParametersX.Controls.Add(Me.lblFlow)
        Me.grpApplicationParametersX.Controls.Add(Me.cbxApplication)
        Me.grpApplicationParametersX.Controls.Add(Me.lblApplication)
        Me.grpApplicationParametersX.Controls.Add(Me.cbxControl)
        Me.grpApplicationParametersX.Controls.Add(Me.lblControl)
        Me.grpApplicationParametersX.Controls.Add(Me.cbxMedium)
        Me.grpApplicationParametersX.Controls.Add(Me.lblMedium)
        Me.grpApplicationParametersX.Controls.Add(Me.lblSequence1)
        Me.grpApplicationParametersX.Location = New System.Drawing.Point(3, 217)
        Me.grpApplicationParametersX.Name = "grpApplicationParametersX"
        Me.grpApplicationParametersX.Size = New System.Drawing.Size(1194, 112)
        Me.grpApplicationParametersX.TabIndex = 35
        Me.grpApplicationParametersX.TabStop = False
        '
        'lblSteamDisclaimer
        '
        Me.lblSteamDisclaimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSteamDisclaimer.ForeColor = System.Drawing.Color.Red
        Me.lblSteamDisclaimer.Location = New System.Drawing.Point(47, 73)
        Me.lblSteamDisclaimer.Name = "lblSteamDisclaimer"
        Me.lblSteamDisclaimer.Size = New System.Drawing.Size(650, 28)
        Me.lblSteamDisclaimer.TabIndex = 34
        Me.lblSteamDisclaimer.Text = "* Disclaimer: For proper Cv calculation, valve size and pipe size should both be " &
    "taken into consideration."
        Me.lblSteamDisclaimer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSteamDisclaimer.Visible = False
        '
        'lblSequence2
        '
        Me.lblSequence2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSequence2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSequence2.Location = New System.Drawing.Point(36, 76)
        Me.lblSequence2.Name = "lblSequence2"
        Me.lblSequence2.Size = New System.Drawing.Size(120, 20)
        Me.lblSequence2.TabIndex = 32
        Me.lblSequence2.Text = "Sequence 2"
        Me.lblSequence2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSequence2.Visible = False
        '
        'btnCalcDifferentialPressureS2
        '
        Me.btnCalcDifferentialPressureS2.FlatAppearance.BorderSize = 0
        Me.btnCalcDifferentialPressureS2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalcDifferentialPressureS2.Image = CType(resources.GetObject("btnCalcDifferentialPressureS2.Image"), System.Drawing.Image)
        Me.btnCalcDifferentialPressureS2.Location = New System.Drawing.Point(822, 76)
        Me.btnCalcDifferentialPressureS2.Name = "btnCalcDifferentialPressureS2"
        Me.btnCalcDifferentialPressureS2.Size = New System.Drawing.Size(24, 24)
        Me.btnCalcDifferentialPressureS2.TabIndex = 29
        Me.btnCalcDifferentialPressureS2.UseVisualStyleBackColor = True
        Me.btnCalcDifferentialPressureS2.Visible = False
        '
        'lblFlowUnitsS2
        '
        Me.lblFlowUnitsS2.AutoSize = True
        Me.lblFlowUnitsS2.Location = New System.Drawing.Point(532, 81)
        Me.lblFlowUnitsS2.Name = "lblFlowUnitsS2"
        Me.lblFlowUnitsS2.Size = New System.Drawing.Size(31, 13)
        Me.lblFlowUnitsS2.TabIndex = 24
        Me.lblFlowUnitsS2.Text = "GPM"
        Me.lblFlowUnitsS2.Visible = False
        '
        'lblCvUnitsS2
        '
        Me.lblCvUnitsS2.AutoSize = True
        Me.lblCvUnitsS2.Location = New System.Drawing.Point(926, 85)
        Me.lblCvUnitsS2.Name = "lblCvUnitsS2"
        Me.lblCvUnitsS2.Size = New System.Drawing.Size(23, 13)
        Me.lblCvUnitsS2.TabIndex = 31
        Me.lblCvUnitsS2.Text = "Cv:"
        Me.lblCvUnitsS2.Visible = False
        '
        'lblDiffPressureUnitsS2
        '
        Me.lblDiffPressureUnitsS2.AutoSize = True
        Me.lblDiffPressureUnitsS2.Location = New System.Drawing.Point(796, 83)
        Me.lblDiffPressureUnitsS2.Name = "lblDiffPressureUnitsS2"
        Me.lblDiffPressureUnitsS2.Size = New System.Drawing.Size(20, 13)
        Me.lblDiffPressureUnitsS2.TabIndex = 28
        Me.lblDiffPressureUnitsS2.Text = "psi"
        Me.lblDiffPressureUnitsS2.Visible = False
        '
        'btnCalcFlowS2
        '
        Me.btnCalcFlowS2.AutoSize = True
        Me.btnCalcFlowS2.FlatAppearance.BorderSize = 0
        Me.btnCalcFlowS2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalcFlowS2.Image = CType(resources.GetObject("btnCalcFlowS2.Image"), System.Drawing.Image)
        Me.btnCalcFlowS2.Location = New System.Drawing.Point(567, 74)
        Me.btnCalcFlowS2.Name = "btnCalcFlowS2"
        Me.btnCalcFlowS2.Size = New System.Drawing.Size(31, 31)
        Me.btnCalcFlowS2.TabIndex = 25
        Me.btnCalcFlowS2.UseVisualStyleBackColor = True
        Me.btnCalcFlowS2.Visible = False
        '
        'txtCvS2
        '
        Me.txtCvS2.Location = New System.Drawing.Point(874, 80)
        Me.txtCvS2.Name = "txtCvS2"
        Me.txtCvS2.Size = New System.Drawing.Size(46, 20)
        Me.txtCvS2.TabIndex = 30
        Me.txtCvS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCvS2.Visible = False
        '
        'txtDiffPressureS2
        '
        Me.txtDiffPressureS2.Location = New System.Drawing.Point(726, 79)
        Me.txtDiffPressureS2.Name = "txtDiffPressureS2"
        Me.txtDiffPressureS2.Size = New System.Drawing.Size(64, 20)
        Me.txtDiffPressureS2.TabIndex = 27
        Me.txtDiffPressureS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiffPressureS2.Visible = False
        '
        'txtFlowS2
        '
        Me.txtFlowS2.Location = New System.Drawing.Point(462, 78)
        Me.txtFlowS2.Name = "txtFlowS2"
        Me.txtFlowS2.Size = New System.Drawing.Size(64, 20)
        Me.txtFlowS2.TabIndex = 23
        Me.txtFlowS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFlowS2.Visible = False
        '
        'lblDifferentialPressureS2
        '
        Me.lblDifferentialPressureS2.Location = New System.Drawing.Point(604, 81)
        Me.lblDifferentialPressureS2.Name = "lblDifferentialPressureS2"
        Me.lblDifferentialPressureS2.Size = New System.Drawing.Size(116, 13)
        Me.lblDifferentialPressureS2.TabIndex = 26
        Me.lblDifferentialPressureS2.Text = "Differential Pressure"
        Me.lblDifferentialPressureS2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblDifferentialPressureS2.Visible = False
        '
        'lblFlowS2
        '
        Me.lblFlowS2.Location = New System.Drawing.Point(377, 82)
        Me.lblFlowS2.Name = "lblFlowS2"
        Me.lblFlowS2.Size = New System.Drawing.Size(80, 13)
        Me.lblFlowS2.TabIndex = 22
        Me.lblFlowS2.Text = "Flow"
        Me.lblFlowS2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblFlowS2.Visible = False
        '
        'cbxMediumS2
        '
        Me.cbxMediumS2.FormattingEnabled = True
        Me.cbxMediumS2.Location = New System.Drawing.Point(226, 79)
        Me.cbxMediumS2.Name = "cbxMediumS2"
        Me.cbxMediumS2.Size = New System.Drawing.Size(146, 21)
        Me.cbxMediumS2.TabIndex = 21
        Me.cbxMediumS2.Visible = False
        '
        'lblMediumS2
        '
        Me.lblMediumS2.Location = New System.Drawing.Point(141, 82)
        Me.lblMediumS2.Name = "lblMediumS2"
        Me.lblMediumS2.Size = New System.Drawing.Size(79, 13)
        Me.lblMediumS2.TabIndex = 20
        Me.lblMediumS2.Text = "Medium"
        Me.lblMediumS2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMediumS2.Visible = False
        '
        'lblApplicationParameters
        '
        Me.lblApplicationParameters.AutoSize = True
        Me.lblApplicationParameters.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplicationParameters.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblApplicationParameters.Location = New System.Drawing.Point(18, 20)
        Me.lblApplicationParameters.Name = "lblApplicationParameters"
        Me.lblApplicationParameters.Size = New System.Drawing.Size(149, 14)
        Me.lblApplicationParameters.TabIndex = 19
        Me.lblApplicationParameters.Text = "Application Parameters"
        '
        'btnCalcDifferentialPressure
        '
        Me.btnCalcDifferentialPressure.FlatAppearance.BorderSize = 0
        Me.btnCalcDifferentialPressure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalcDifferentialPressure.Image = CType(resources.GetObject("btnCalcDifferentialPressure.Image"), System.Drawing.Image)
        Me.btnCalcDifferentialPressure.Location = New System.Drawing.Point(702, 45)
        Me.btnCalcDifferentialPressure.Name = "btnCalcDifferentialPressure"
        Me.btnCalcDifferentialPressure.Size = New System.Drawing.Size(24, 24)
        Me.btnCalcDifferentialPressure.TabIndex = 13
        Me.btnCalcDifferentialPressure.UseVisualStyleBackColor = True
        '
        'lblFlowUnits
        '
        Me.lblFlowUnits.AutoSize = True
        Me.lblFlowUnits.Location = New System.Drawing.Point(412, 50)
        Me.lblFlowUnits.Name = "lblFlowUnits"
        Me.lblFlowUnits.Size = New System.Drawing.Size(31, 13)
        Me.lblFlowUnits.TabIndex = 8
        Me.lblFlowUnits.Text = "GPM"
        '
        'lblCvUnits
        '
        Me.lblCvUnits.AutoSize = True
        Me.lblCvUnits.Location = New System.Drawing.Point(806, 54)
        Me.lblCvUnits.Name = "lblCvUnits"
        Me.lblCvUnits.Size = New System.Drawing.Size(23, 13)
        Me.lblCvUnits.TabIndex = 18
        Me.lblCvUnits.Text = "Cv:"
        '
        'lblDiffPressureUnits
        '
        Me.lblDiffPressureUnits.AutoSize = True
        Me.lblDiffPressureUnits.Location = New System.Drawing.Point(676, 52)
        Me.lblDiffPressureUnits.Name = "lblDiffPressureUnits"
        Me.lblDiffPressureUnits.Size = New System.Drawing.Size(20, 13)
        Me.lblDiffPressureUnits.TabIndex = 12
        Me.lblDiffPressureUnits.Text = "psi"
        '
        'btnCalcFlow2
        '
        Me.btnCalcFlow2.AutoSize = True
        Me.btnCalcFlow2.FlatAppearance.BorderSize = 0
        Me.btnCalcFlow2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalcFlow2.Image = CType(resources.GetObject("btnCalcFlow2.Image"), System.Drawing.Image)
        Me.btnCalcFlow2.Location = New System.Drawing.Point(447, 43)
        Me.btnCalcFlow2.Name = "btnCalcFlow2"
        Me.btnCalcFlow2.Size = New System.Drawing.Size(31, 31)
        Me.btnCalcFlow2.TabIndex = 9
        Me.btnCalcFlow2.UseVisualStyleBackColor = True
        '
        'txtCv
        '
        Me.txtCv.Location = New System.Drawing.Point(754, 49)
        Me.txtCv.Name = "txtCv"
        Me.txtCv.Size = New System.Drawing.Size(46, 20)
        Me.txtCv.TabIndex = 17
        Me.txtCv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDiffPressure
        '
        Me.txtDiffPressure.Location = New System.Drawing.Point(606, 48)
        Me.txtDiffPressure.Name = "txtDiffPressure"
        Me.txtDiffPressure.Size = New System.Drawing.Size(64, 20)
        Me.txtDiffPressure.TabIndex = 11
        Me.txtDiffPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFlow
        '
        Me.txtFlow.Location = New System.Drawing.Point(342, 47)
        Me.txtFlow.Name = "txtFlow"
        Me.txtFlow.Size = New System.Drawing.Size(64, 20)
        Me.txtFlow.TabIndex = 7
        Me.txtFlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDifferentialPressure
        '
        Me.lblDifferentialPressure.Location = New System.Drawing.Point(484, 50)
        Me.lblDifferentialPressure.Name = "lblDifferentialPressure"
        Me.lblDifferentialPressure.Size = New System.Drawing.Size(116, 13)
        Me.lblDifferentialPressure.TabIndex = 10
        Me.lblDifferentialPressure.Text = "Differential Pressure:"
        Me.lblDifferentialPressure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFlow
        '
        Me.lblFlow.Location = New System.Drawing.Point(257, 51)
        Me.lblFlow.Name = "lblFlow"
        Me.lblFlow.Size = New System.Drawing.Size(80, 13)
        Me.lblFlow.TabIndex = 6
        Me.lblFlow.Text = "Flow:"
        Me.lblFlow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxApplication
        '
        Me.cbxApplication.FormattingEnabled = True
        Me.cbxApplication.Location = New System.Drawing.Point(342, 18)
        Me.cbxApplication.Name = "cbxApplication"
        Me.cbxApplication.Size = New System.Drawing.Size(146, 21)
        Me.cbxApplication.TabIndex = 5
        '
        'lblApplication
        '
        Me.lblApplication.Location = New System.Drawing.Point(256, 21)
        Me.lblApplication.Name = "lblApplication"
        Me.lblApplication.Size = New System.Drawing.Size(80, 13)
        Me.lblApplication.TabIndex = 4
        Me.lblApplication.Text = "Application:"
        Me.lblApplication.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxControl
        '
        Me.cbxControl.FormattingEnabled = True
        Me.cbxControl.Location = New System.Drawing.Point(606, 18)
        Me.cbxControl.Name = "cbxControl"
        Me.cbxControl.Size = New System.Drawing.Size(116, 21)
        Me.cbxControl.TabIndex = 3
        '
        'lblControl
        '
        Me.lblControl.Location = New System.Drawing.Point(525, 21)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Size = New System.Drawing.Size(75, 16)
        Me.lblControl.TabIndex = 2
        Me.lblControl.Text = "Control:"
        Me.lblControl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxMedium
        '
        Me.cbxMedium.FormattingEnabled = True
        Me.cbxMedium.Location = New System.Drawing.Point(106, 48)
        Me.cbxMedium.Name = "cbxMedium"
        Me.cbxMedium.Size = New System.Drawing.Size(146, 21)
        Me.cbxMedium.TabIndex = 1
        '
        'lblMedium
        '
        Me.lblMedium.Location = New System.Drawing.Point(21, 51)
        Me.lblMedium.Name = "lblMedium"
        Me.lblMedium.Size = New System.Drawing.Size(79, 13)
        Me.lblMedium.TabIndex = 0
        Me.lblMedium.Text = "Medium:"
        Me.lblMedium.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSequence1
        '
        Me.lblSequence1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSequence1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSequence1.Location = New System.Drawing.Point(36, 48)
        Me.lblSequence1.Name = "lblSequence1"
        Me.lblSequence1.Size = New System.Drawing.Size(120, 20)
        Me.lblSequence1.TabIndex = 33
        Me.lblSequence1.Text = "Sequence 1"
        Me.lblSequence1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSequence1.Visible = False
        '
        'btnQuickQuote
        '
        Me.btnQuickQuote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuickQuote.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnQuickQuote.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnQuickQuote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuickQuote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuickQuote.ForeColor = System.Drawing.Color.White
        Me.btnQuickQuote.Location = New System.Drawing.Point(1088, 3)
        Me.btnQuickQuote.Name = "btnQuickQuote"
        Me.btnQuickQuote.Size = New System.Drawing.Size(99, 23)
        Me.btnQuickQuote.TabIndex = 39
        Me.btnQuickQuote.Text = "Quick Quote"
        Me.btnQuickQuote.UseVisualStyleBackColor = False
        '
        'grpValveParameters
        '
        Me.grpValveParameters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpValveParameters.BackColor = System.Drawing.Color.White
        Me.grpValveParameters.Controls.Add(Me.lblValveParameters)
        Me.grpValveParameters.Controls.Add(Me.btnClearValveSelection)
        Me.grpValveParameters.Controls.Add(Me.lnkPivEnergyModeling)
        Me.grpValveParameters.Controls.Add(Me.lblPattern)
        Me.grpValveParameters.Controls.Add(Me.lblValveConnection)
        Me.grpValveParameters.Controls.Add(Me.cbxConnection)
        Me.grpValveParameters.Controls.Add(Me.cbxPipeSize)
        Me.grpValveParameters.Controls.Add(Me.cbxPattern)
        Me.grpValveParameters.Controls.Add(Me.lblPipeSize)
        Me.grpValveParameters.Controls.Add(Me.lblMaxTemp)
        Me.grpValveParameters.Controls.Add(Me.lblTrim)
        Me.grpValveParameters.Controls.Add(Me.cbxValveBodyTrim)
        Me.grpValveParameters.Controls.Add(Me.lblBodyRating)
        Me.grpValveParameters.Controls.Add(Me.cbxBodyRating)
        Me.grpValveParameters.Controls.Add(Me.cbxMaxTemp)
        Me.grpValveParameters.Controls.Add(Me.cbxBodySize)
        Me.grpValveParameters.Controls.Add(Me.lblBodySize)
        Me.grpValveParameters.Location = New System.Drawing.Point(3, 332)
        Me.grpValveParameters.Name = "grpValveParameters"
        Me.grpValveParameters.Size = New System.Drawing.Size(1194, 100)
        Me.grpValveParameters.TabIndex = 40
        Me.grpValveParameters.TabStop = False
        '
        'lblValveParameters
        '
        Me.lblValveParameters.AutoSize = True
        Me.lblValveParameters.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValveParameters.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblValveParameters.Location = New System.Drawing.Point(18, 16)
        Me.lblValveParameters.Name = "lblValveParameters"
        Me.lblValveParameters.Size = New System.Drawing.Size(112, 14)
        Me.lblValveParameters.TabIndex = 25
        Me.lblValveParameters.Text = "Valve Parameters"
        '
        'grpActuatorParameters
        '
        Me.grpActuatorParameters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpActuatorParameters.BackColor = System.Drawing.Color.White
        Me.grpActuatorParameters.Controls.Add(Me.cbxFailPosition)
        Me.grpActuatorParameters.Controls.Add(Me.lblActuatorParameters)
        Me.grpActuatorParameters.Controls.Add(Me.lblFailPosition)
        Me.grpActuatorParameters.Controls.Add(Me.lblProtection)
        Me.grpActuatorParameters.Controls.Add(Me.cbxNemaRating)
        Me.grpActuatorParameters.Controls.Add(Me.btnClearActuatorSelection)
        Me.grpActuatorParameters.Controls.Add(Me.lblNominalVoltage)
        Me.grpActuatorParameters.Controls.Add(Me.cbxPowerSource)
        Me.grpActuatorParameters.Controls.Add(Me.cbxSafetyFunction)
        Me.grpActuatorParameters.Controls.Add(Me.lblAuxillarySwitch)
        Me.grpActuatorParameters.Controls.Add(Me.lblSafetyFunction)
        Me.grpActuatorParameters.Controls.Add(Me.cbxAuxSwitch)
        Me.grpActuatorParameters.Controls.Add(Me.lblControlType)
        Me.grpActuatorParameters.Controls.Add(Me.cbxCloseOff)
        Me.grpActuatorParameters.Controls.Add(Me.cbxActuatorSignalRange)
        Me.grpActuatorParameters.Controls.Add(Me.lblCloseOff)
        Me.grpActuatorParameters.Location = New System.Drawing.Point(3, 432)
        Me.grpActuatorParameters.Name = "grpActuatorParameters"
        Me.grpActuatorParameters.Size = New System.Drawing.Size(1194, 100)
        Me.grpActuatorParameters.TabIndex = 41
        Me.grpActuatorParameters.TabStop = False
        '
        'lblTemperatureSensorWells
        '
        Me.lblTemperatureSensorWells.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperatureSensorWells.ForeColor = System.Drawing.Color.Red
        Me.lblTemperatureSensorWells.Location = New System.Drawing.Point(182, 228)
        Me.lblTemperatureSensorWells.Name = "lblTemperatureSensorWells"
        Me.lblTemperatureSensorWells.Size = New System.Drawing.Size(208, 28)
        Me.lblTemperatureSensorWells.TabIndex = 26
        Me.lblTemperatureSensorWells.Text = "* Does Not Include Temperature Sensor Wells"
        Me.lblTemperatureSensorWells.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTemperatureSensorWells.Visible = False
        '
        'uctWaterAssemblyPartSelectionV2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Controls.Add(Me.grpActuatorParameters)
        Me.Controls.Add(Me.grpValveSelectionX)
        Me.Controls.Add(Me.grpValveParameters)
        Me.Controls.Add(Me.btnQuickQuote)
        Me.Controls.Add(Me.btnAddAssemblyManually)
        Me.Controls.Add(Me.grpActuatorSelectionX)
        Me.Controls.Add(Me.grpValveTypesX)
        Me.Controls.Add(Me.grpApplicationParametersX)
        Me.Name = "uctWaterAssemblyPartSelectionV2"
        Me.Size = New System.Drawing.Size(1200, 1041)
        Me.grpActuatorSelectionX.ResumeLayout(False)
        Me.grpActuatorSelectionX.PerformLayout()
        CType(Me.dgvActuators, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpValveSelectionX.ResumeLayout(False)
        Me.grpValveSelectionX.PerformLayout()
        CType(Me.dgvValvesEffectiveDpv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvValves, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvValvesGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpValveTypesX.ResumeLayout(False)
        Me.grpValveTypesX.PerformLayout()
        Me.grpApplicationParametersX.ResumeLayout(False)
        Me.grpApplicationParametersX.PerformLayout()
        Me.grpValveParameters.ResumeLayout(False)
        Me.grpValveParameters.PerformLayout()
        Me.grpActuatorParameters.ResumeLayout(False)
        Me.grpActuatorParameters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
