<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctDamperActuatorRetrofitPartSelection
    Inherits Aldenor.Dalvirix.DalvirixPartSelector

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uctDamperActuatorRetrofitPartSelection))
        Me.grpValveAccessoryAndLinkageSelection = New System.Windows.Forms.GroupBox()
        Me.btnClearActuatorSelection = New System.Windows.Forms.Button()
        Me.lnkDamperSizing = New System.Windows.Forms.LinkLabel()
        Me.txtDisclaimerRetrofit = New System.Windows.Forms.TextBox()
        Me.lblActuatorSelection = New System.Windows.Forms.Label()
        Me.cbxAuxilliarySwitch = New System.Windows.Forms.ComboBox()
        Me.lblRetrofitAuxilliarySwitch = New System.Windows.Forms.Label()
        Me.cbxNominalVoltage = New System.Windows.Forms.ComboBox()
        Me.btnAddLinkageOnly = New System.Windows.Forms.Button()
        Me.pnlRecommendedColor = New System.Windows.Forms.Panel()
        Me.btnUpdateSchedule = New System.Windows.Forms.Button()
        Me.btnAddToSchedule = New System.Windows.Forms.Button()
        Me.lblRetrofitNominalVoltage = New System.Windows.Forms.Label()
        Me.dgvRetrofit = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgcRetrofitActuator = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitVoltage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitTorque = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitRunTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitControlSignal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitAuxSwitch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitCloseOffPressure = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitDatasheet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitActQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitLinkage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetrofitAccessory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblRetrofitRemarks = New System.Windows.Forms.Label()
        Me.lblRecommendedKey = New System.Windows.Forms.Label()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.cbxControlSignal = New System.Windows.Forms.ComboBox()
        Me.lblRetrofitControlSignal = New System.Windows.Forms.Label()
        Me.cbxType = New System.Windows.Forms.ComboBox()
        Me.lblRetrofitType = New System.Windows.Forms.Label()
        Me.grpDamperActuatorApplication = New System.Windows.Forms.GroupBox()
        Me.lblDamperActuatorApplication = New System.Windows.Forms.Label()
        Me.cbxActuatorModelNumber = New System.Windows.Forms.ComboBox()
        Me.lblActuatorModelNumber = New System.Windows.Forms.Label()
        Me.cbxDamperActuatorManufacturer = New System.Windows.Forms.ComboBox()
        Me.lblDamperActuatorManufacturer = New System.Windows.Forms.Label()
        Me.grpDamperActuatorRetrofitTypes = New System.Windows.Forms.GroupBox()
        Me.lblDamperActuatorTypes = New System.Windows.Forms.Label()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.pbRetrofit = New System.Windows.Forms.PictureBox()
        Me.grpValveRetrofitApplication = New System.Windows.Forms.GroupBox()
        Me.btnClearValveApplication = New System.Windows.Forms.Button()
        Me.lblValveApplication = New System.Windows.Forms.Label()
        Me.cbxValvePattern = New System.Windows.Forms.ComboBox()
        Me.cbxValveManufacturer = New System.Windows.Forms.ComboBox()
        Me.lblValveManufacturer = New System.Windows.Forms.Label()
        Me.lblValvePattern = New System.Windows.Forms.Label()
        Me.cbxValveModelNumber = New System.Windows.Forms.ComboBox()
        Me.lblValveModelNumber = New System.Windows.Forms.Label()
        Me.txtValveDescAndConfig = New System.Windows.Forms.TextBox()
        Me.cbxValveType = New System.Windows.Forms.ComboBox()
        Me.lblValveType = New System.Windows.Forms.Label()
        Me.lblValveDescAndConfig = New System.Windows.Forms.Label()
        Me.lblValveSize = New System.Windows.Forms.Label()
        Me.cbxValveCloseOffPressure = New System.Windows.Forms.ComboBox()
        Me.cbxValveSize = New System.Windows.Forms.ComboBox()
        Me.lblCloseOffPressure = New System.Windows.Forms.Label()
        Me.btnRetrofitManualSelection = New System.Windows.Forms.Button()
        Me.btnQuickQuote = New System.Windows.Forms.Button()
        Me.grpValveAccessoryAndLinkageSelection.SuspendLayout()
        CType(Me.dgvRetrofit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDamperActuatorApplication.SuspendLayout()
        Me.grpDamperActuatorRetrofitTypes.SuspendLayout()
        CType(Me.pbRetrofit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpValveRetrofitApplication.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpValveAccessoryAndLinkageSelection
        '
        Me.grpValveAccessoryAndLinkageSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpValveAccessoryAndLinkageSelection.BackColor = System.Drawing.Color.White
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.btnClearActuatorSelection)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.lnkDamperSizing)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.txtDisclaimerRetrofit)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.lblActuatorSelection)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.cbxAuxilliarySwitch)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.lblRetrofitAuxilliarySwitch)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.cbxNominalVoltage)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.btnAddLinkageOnly)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.pnlRecommendedColor)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.btnUpdateSchedule)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.btnAddToSchedule)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.lblRetrofitNominalVoltage)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.dgvRetrofit)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.lblRetrofitRemarks)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.lblRecommendedKey)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.txtRemarks)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.cbxControlSignal)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.lblRetrofitControlSignal)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.cbxType)
        Me.grpValveAccessoryAndLinkageSelection.Controls.Add(Me.lblRetrofitType)
        Me.grpValveAccessoryAndLinkageSelection.Location = New System.Drawing.Point(7, 377)
        Me.grpValveAccessoryAndLinkageSelection.Name = "grpValveAccessoryAndLinkageSelection"
        Me.grpValveAccessoryAndLinkageSelection.Size = New System.Drawing.Size(1185, 378)
        Me.grpValveAccessoryAndLinkageSelection.TabIndex = 3
        Me.grpValveAccessoryAndLinkageSelection.TabStop = False
        '
        'btnClearActuatorSelection
        '
        Me.btnClearActuatorSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearActuatorSelection.AutoSize = True
        Me.btnClearActuatorSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClearActuatorSelection.Enabled = False
        Me.btnClearActuatorSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearActuatorSelection.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnClearActuatorSelection.ForeColor = System.Drawing.Color.White
        Me.btnClearActuatorSelection.Location = New System.Drawing.Point(1041, 11)
        Me.btnClearActuatorSelection.Name = "btnClearActuatorSelection"
        Me.btnClearActuatorSelection.Size = New System.Drawing.Size(135, 25)
        Me.btnClearActuatorSelection.TabIndex = 55
        Me.btnClearActuatorSelection.Text = "Clear Actuator Selection"
        Me.btnClearActuatorSelection.UseVisualStyleBackColor = False
        '
        'lnkDamperSizing
        '
        Me.lnkDamperSizing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkDamperSizing.BackColor = System.Drawing.SystemColors.Control
        Me.lnkDamperSizing.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDamperSizing.Location = New System.Drawing.Point(977, 311)
        Me.lnkDamperSizing.Name = "lnkDamperSizing"
        Me.lnkDamperSizing.Size = New System.Drawing.Size(193, 17)
        Me.lnkDamperSizing.TabIndex = 54
        Me.lnkDamperSizing.TabStop = True
        Me.lnkDamperSizing.Text = "Go To Damper Sizing..."
        Me.lnkDamperSizing.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lnkDamperSizing.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txtDisclaimerRetrofit
        '
        Me.txtDisclaimerRetrofit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisclaimerRetrofit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtDisclaimerRetrofit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDisclaimerRetrofit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisclaimerRetrofit.Location = New System.Drawing.Point(717, 256)
        Me.txtDisclaimerRetrofit.Multiline = True
        Me.txtDisclaimerRetrofit.Name = "txtDisclaimerRetrofit"
        Me.txtDisclaimerRetrofit.Size = New System.Drawing.Size(457, 77)
        Me.txtDisclaimerRetrofit.TabIndex = 53
        '
        'lblActuatorSelection
        '
        Me.lblActuatorSelection.AutoSize = True
        Me.lblActuatorSelection.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActuatorSelection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblActuatorSelection.Location = New System.Drawing.Point(7, 16)
        Me.lblActuatorSelection.Name = "lblActuatorSelection"
        Me.lblActuatorSelection.Size = New System.Drawing.Size(122, 14)
        Me.lblActuatorSelection.TabIndex = 52
        Me.lblActuatorSelection.Text = "Actuator Selection"
        '
        'cbxAuxilliarySwitch
        '
        Me.cbxAuxilliarySwitch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxAuxilliarySwitch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxAuxilliarySwitch.Enabled = False
        Me.cbxAuxilliarySwitch.FormattingEnabled = True
        Me.cbxAuxilliarySwitch.Location = New System.Drawing.Point(198, 69)
        Me.cbxAuxilliarySwitch.Name = "cbxAuxilliarySwitch"
        Me.cbxAuxilliarySwitch.Size = New System.Drawing.Size(182, 21)
        Me.cbxAuxilliarySwitch.TabIndex = 1
        '
        'lblRetrofitAuxilliarySwitch
        '
        Me.lblRetrofitAuxilliarySwitch.Enabled = False
        Me.lblRetrofitAuxilliarySwitch.Location = New System.Drawing.Point(76, 71)
        Me.lblRetrofitAuxilliarySwitch.Name = "lblRetrofitAuxilliarySwitch"
        Me.lblRetrofitAuxilliarySwitch.Size = New System.Drawing.Size(116, 13)
        Me.lblRetrofitAuxilliarySwitch.TabIndex = 5
        Me.lblRetrofitAuxilliarySwitch.Text = "Built-In Aux. Switch:"
        Me.lblRetrofitAuxilliarySwitch.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxNominalVoltage
        '
        Me.cbxNominalVoltage.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxNominalVoltage.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxNominalVoltage.Enabled = False
        Me.cbxNominalVoltage.FormattingEnabled = True
        Me.cbxNominalVoltage.Location = New System.Drawing.Point(198, 38)
        Me.cbxNominalVoltage.Name = "cbxNominalVoltage"
        Me.cbxNominalVoltage.Size = New System.Drawing.Size(182, 21)
        Me.cbxNominalVoltage.TabIndex = 0
        '
        'btnAddLinkageOnly
        '
        Me.btnAddLinkageOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddLinkageOnly.AutoSize = True
        Me.btnAddLinkageOnly.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnAddLinkageOnly.Enabled = False
        Me.btnAddLinkageOnly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddLinkageOnly.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnAddLinkageOnly.ForeColor = System.Drawing.Color.White
        Me.btnAddLinkageOnly.Location = New System.Drawing.Point(1018, 225)
        Me.btnAddLinkageOnly.Name = "btnAddLinkageOnly"
        Me.btnAddLinkageOnly.Size = New System.Drawing.Size(156, 25)
        Me.btnAddLinkageOnly.TabIndex = 11
        Me.btnAddLinkageOnly.Text = "Add Linkage Only" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnAddLinkageOnly.UseVisualStyleBackColor = False
        '
        'pnlRecommendedColor
        '
        Me.pnlRecommendedColor.BackColor = System.Drawing.Color.LightGreen
        Me.pnlRecommendedColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRecommendedColor.Location = New System.Drawing.Point(10, 227)
        Me.pnlRecommendedColor.Name = "pnlRecommendedColor"
        Me.pnlRecommendedColor.Size = New System.Drawing.Size(15, 11)
        Me.pnlRecommendedColor.TabIndex = 4
        '
        'btnUpdateSchedule
        '
        Me.btnUpdateSchedule.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateSchedule.AutoSize = True
        Me.btnUpdateSchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnUpdateSchedule.Enabled = False
        Me.btnUpdateSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateSchedule.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnUpdateSchedule.ForeColor = System.Drawing.Color.White
        Me.btnUpdateSchedule.Location = New System.Drawing.Point(722, 225)
        Me.btnUpdateSchedule.Name = "btnUpdateSchedule"
        Me.btnUpdateSchedule.Size = New System.Drawing.Size(128, 25)
        Me.btnUpdateSchedule.TabIndex = 9
        Me.btnUpdateSchedule.Text = "Update Schedule"
        Me.btnUpdateSchedule.UseVisualStyleBackColor = False
        '
        'btnAddToSchedule
        '
        Me.btnAddToSchedule.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddToSchedule.AutoSize = True
        Me.btnAddToSchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnAddToSchedule.Enabled = False
        Me.btnAddToSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddToSchedule.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnAddToSchedule.ForeColor = System.Drawing.Color.White
        Me.btnAddToSchedule.Location = New System.Drawing.Point(856, 225)
        Me.btnAddToSchedule.Name = "btnAddToSchedule"
        Me.btnAddToSchedule.Size = New System.Drawing.Size(156, 25)
        Me.btnAddToSchedule.TabIndex = 10
        Me.btnAddToSchedule.Text = "Add To Schedule"
        Me.btnAddToSchedule.UseVisualStyleBackColor = False
        '
        'lblRetrofitNominalVoltage
        '
        Me.lblRetrofitNominalVoltage.BackColor = System.Drawing.Color.White
        Me.lblRetrofitNominalVoltage.Enabled = False
        Me.lblRetrofitNominalVoltage.Location = New System.Drawing.Point(76, 47)
        Me.lblRetrofitNominalVoltage.Name = "lblRetrofitNominalVoltage"
        Me.lblRetrofitNominalVoltage.Size = New System.Drawing.Size(116, 13)
        Me.lblRetrofitNominalVoltage.TabIndex = 4
        Me.lblRetrofitNominalVoltage.Text = "Nominal Voltage:"
        Me.lblRetrofitNominalVoltage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dgvRetrofit
        '
        Me.dgvRetrofit.AllowUserToAddRows = False
        Me.dgvRetrofit.AllowUserToDeleteRows = False
        Me.dgvRetrofit.AllowUserToResizeRows = False
        Me.dgvRetrofit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRetrofit.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRetrofit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRetrofit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcRetrofitActuator, Me.dgcRetrofitVoltage, Me.dgcRetrofitTorque, Me.dgcRetrofitRunTime, Me.dgcRetrofitType, Me.dgcRetrofitControlSignal, Me.dgcRetrofitAuxSwitch, Me.dgcRetrofitCloseOffPressure, Me.dgcRetrofitDatasheet, Me.dgcRetrofitActQty, Me.dgcRetrofitLinkage, Me.dgcRetrofitAccessory})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRetrofit.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRetrofit.Enabled = False
        Me.dgvRetrofit.IgnoreSelectionChanged = False
        Me.dgvRetrofit.Location = New System.Drawing.Point(9, 106)
        Me.dgvRetrofit.MultiSelect = False
        Me.dgvRetrofit.Name = "dgvRetrofit"
        Me.dgvRetrofit.ReadOnly = True
        Me.dgvRetrofit.RowHeadersVisible = False
        Me.dgvRetrofit.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRetrofit.Size = New System.Drawing.Size(1165, 110)
        Me.dgvRetrofit.TabIndex = 6
        '
        'dgcRetrofitActuator
        '
        Me.dgcRetrofitActuator.DataPropertyName = "MfgPartNumber"
        Me.dgcRetrofitActuator.HeaderText = "Actuator"
        Me.dgcRetrofitActuator.MinimumWidth = 25
        Me.dgcRetrofitActuator.Name = "dgcRetrofitActuator"
        Me.dgcRetrofitActuator.ReadOnly = True
        Me.dgcRetrofitActuator.Visible = False
        '
        'dgcRetrofitVoltage
        '
        Me.dgcRetrofitVoltage.DataPropertyName = "ActuatorPowerSourceFlagsText"
        Me.dgcRetrofitVoltage.HeaderText = "Voltage"
        Me.dgcRetrofitVoltage.MinimumWidth = 25
        Me.dgcRetrofitVoltage.Name = "dgcRetrofitVoltage"
        Me.dgcRetrofitVoltage.ReadOnly = True
        Me.dgcRetrofitVoltage.Visible = False
        '
        'dgcRetrofitTorque
        '
        Me.dgcRetrofitTorque.DataPropertyName = "ActuatorTorque"
        Me.dgcRetrofitTorque.FillWeight = 60.0!
        Me.dgcRetrofitTorque.HeaderText = "Torque/Force"
        Me.dgcRetrofitTorque.MinimumWidth = 25
        Me.dgcRetrofitTorque.Name = "dgcRetrofitTorque"
        Me.dgcRetrofitTorque.ReadOnly = True
        Me.dgcRetrofitTorque.Visible = False
        '
        'dgcRetrofitRunTime
        '
        Me.dgcRetrofitRunTime.DataPropertyName = "ActuatorRunningTimeText"
        Me.dgcRetrofitRunTime.FillWeight = 60.0!
        Me.dgcRetrofitRunTime.HeaderText = "Run Time"
        Me.dgcRetrofitRunTime.MinimumWidth = 25
        Me.dgcRetrofitRunTime.Name = "dgcRetrofitRunTime"
        Me.dgcRetrofitRunTime.ReadOnly = True
        Me.dgcRetrofitRunTime.Visible = False
        '
        'dgcRetrofitType
        '
        Me.dgcRetrofitType.DataPropertyName = "ActuatorDamperPreselectText"
        Me.dgcRetrofitType.HeaderText = "Type"
        Me.dgcRetrofitType.MinimumWidth = 25
        Me.dgcRetrofitType.Name = "dgcRetrofitType"
        Me.dgcRetrofitType.ReadOnly = True
        Me.dgcRetrofitType.Visible = False
        '
        'dgcRetrofitControlSignal
        '
        Me.dgcRetrofitControlSignal.DataPropertyName = "ActuatorSignalRangeText"
        Me.dgcRetrofitControlSignal.HeaderText = "Control Signal"
        Me.dgcRetrofitControlSignal.MinimumWidth = 25
        Me.dgcRetrofitControlSignal.Name = "dgcRetrofitControlSignal"
        Me.dgcRetrofitControlSignal.ReadOnly = True
        Me.dgcRetrofitControlSignal.Visible = False
        '
        'dgcRetrofitAuxSwitch
        '
        Me.dgcRetrofitAuxSwitch.DataPropertyName = "ActuatorAuxSwitchesText"
        Me.dgcRetrofitAuxSwitch.FillWeight = 60.0!
        Me.dgcRetrofitAuxSwitch.HeaderText = "Aux Switch"
        Me.dgcRetrofitAuxSwitch.Name = "dgcRetrofitAuxSwitch"
        Me.dgcRetrofitAuxSwitch.ReadOnly = True
        Me.dgcRetrofitAuxSwitch.Visible = False
        '
        'dgcRetrofitCloseOffPressure
        '
        Me.dgcRetrofitCloseOffPressure.DataPropertyName = "CloseOffPsi"
        Me.dgcRetrofitCloseOffPressure.FillWeight = 50.0!
        Me.dgcRetrofitCloseOffPressure.HeaderText = "Close Off"
        Me.dgcRetrofitCloseOffPressure.Name = "dgcRetrofitCloseOffPressure"
        Me.dgcRetrofitCloseOffPressure.ReadOnly = True
        Me.dgcRetrofitCloseOffPressure.Visible = False
        '
        'dgcRetrofitDatasheet
        '
        Me.dgcRetrofitDatasheet.DataPropertyName = "ActuatorDatasheetLink"
        Me.dgcRetrofitDatasheet.HeaderText = "Datasheet"
        Me.dgcRetrofitDatasheet.Name = "dgcRetrofitDatasheet"
        Me.dgcRetrofitDatasheet.ReadOnly = True
        Me.dgcRetrofitDatasheet.Visible = False
        '
        'dgcRetrofitActQty
        '
        Me.dgcRetrofitActQty.DataPropertyName = "ActuatorQty"
        Me.dgcRetrofitActQty.FillWeight = 60.0!
        Me.dgcRetrofitActQty.HeaderText = "Act Qty"
        Me.dgcRetrofitActQty.Name = "dgcRetrofitActQty"
        Me.dgcRetrofitActQty.ReadOnly = True
        Me.dgcRetrofitActQty.Visible = False
        '
        'dgcRetrofitLinkage
        '
        Me.dgcRetrofitLinkage.DataPropertyName = "Linkage"
        Me.dgcRetrofitLinkage.HeaderText = "Linkage"
        Me.dgcRetrofitLinkage.Name = "dgcRetrofitLinkage"
        Me.dgcRetrofitLinkage.ReadOnly = True
        Me.dgcRetrofitLinkage.Visible = False
        '
        'dgcRetrofitAccessory
        '
        Me.dgcRetrofitAccessory.DataPropertyName = "Accessories"
        Me.dgcRetrofitAccessory.HeaderText = "Accessory"
        Me.dgcRetrofitAccessory.Name = "dgcRetrofitAccessory"
        Me.dgcRetrofitAccessory.ReadOnly = True
        Me.dgcRetrofitAccessory.Visible = False
        '
        'lblRetrofitRemarks
        '
        Me.lblRetrofitRemarks.BackColor = System.Drawing.Color.White
        Me.lblRetrofitRemarks.Location = New System.Drawing.Point(3, 254)
        Me.lblRetrofitRemarks.Name = "lblRetrofitRemarks"
        Me.lblRetrofitRemarks.Size = New System.Drawing.Size(57, 13)
        Me.lblRetrofitRemarks.TabIndex = 7
        Me.lblRetrofitRemarks.Text = "Remarks:"
        Me.lblRetrofitRemarks.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRecommendedKey
        '
        Me.lblRecommendedKey.AutoSize = True
        Me.lblRecommendedKey.Location = New System.Drawing.Point(31, 227)
        Me.lblRecommendedKey.Name = "lblRecommendedKey"
        Me.lblRecommendedKey.Size = New System.Drawing.Size(126, 13)
        Me.lblRecommendedKey.TabIndex = 5
        Me.lblRecommendedKey.Text = "Recommended Selection"
        '
        'txtRemarks
        '
        Me.txtRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.txtRemarks.Location = New System.Drawing.Point(66, 248)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ReadOnly = True
        Me.txtRemarks.Size = New System.Drawing.Size(579, 32)
        Me.txtRemarks.TabIndex = 8
        '
        'cbxControlSignal
        '
        Me.cbxControlSignal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxControlSignal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxControlSignal.Enabled = False
        Me.cbxControlSignal.FormattingEnabled = True
        Me.cbxControlSignal.Location = New System.Drawing.Point(562, 43)
        Me.cbxControlSignal.Name = "cbxControlSignal"
        Me.cbxControlSignal.Size = New System.Drawing.Size(202, 21)
        Me.cbxControlSignal.TabIndex = 2
        '
        'lblRetrofitControlSignal
        '
        Me.lblRetrofitControlSignal.Enabled = False
        Me.lblRetrofitControlSignal.Location = New System.Drawing.Point(456, 46)
        Me.lblRetrofitControlSignal.Name = "lblRetrofitControlSignal"
        Me.lblRetrofitControlSignal.Size = New System.Drawing.Size(100, 13)
        Me.lblRetrofitControlSignal.TabIndex = 6
        Me.lblRetrofitControlSignal.Text = "Control Signal:"
        Me.lblRetrofitControlSignal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxType
        '
        Me.cbxType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxType.Enabled = False
        Me.cbxType.FormattingEnabled = True
        Me.cbxType.Location = New System.Drawing.Point(562, 68)
        Me.cbxType.Name = "cbxType"
        Me.cbxType.Size = New System.Drawing.Size(202, 21)
        Me.cbxType.TabIndex = 3
        '
        'lblRetrofitType
        '
        Me.lblRetrofitType.Enabled = False
        Me.lblRetrofitType.Location = New System.Drawing.Point(456, 71)
        Me.lblRetrofitType.Name = "lblRetrofitType"
        Me.lblRetrofitType.Size = New System.Drawing.Size(100, 13)
        Me.lblRetrofitType.TabIndex = 7
        Me.lblRetrofitType.Text = "Type:"
        Me.lblRetrofitType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpDamperActuatorApplication
        '
        Me.grpDamperActuatorApplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDamperActuatorApplication.BackColor = System.Drawing.Color.White
        Me.grpDamperActuatorApplication.Controls.Add(Me.lblDamperActuatorApplication)
        Me.grpDamperActuatorApplication.Controls.Add(Me.cbxActuatorModelNumber)
        Me.grpDamperActuatorApplication.Controls.Add(Me.lblActuatorModelNumber)
        Me.grpDamperActuatorApplication.Controls.Add(Me.cbxDamperActuatorManufacturer)
        Me.grpDamperActuatorApplication.Controls.Add(Me.lblDamperActuatorManufacturer)
        Me.grpDamperActuatorApplication.Enabled = False
        Me.grpDamperActuatorApplication.Location = New System.Drawing.Point(7, 146)
        Me.grpDamperActuatorApplication.Name = "grpDamperActuatorApplication"
        Me.grpDamperActuatorApplication.Size = New System.Drawing.Size(1185, 77)
        Me.grpDamperActuatorApplication.TabIndex = 1
        Me.grpDamperActuatorApplication.TabStop = False
        '
        'lblDamperActuatorApplication
        '
        Me.lblDamperActuatorApplication.AutoSize = True
        Me.lblDamperActuatorApplication.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDamperActuatorApplication.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDamperActuatorApplication.Location = New System.Drawing.Point(6, 16)
        Me.lblDamperActuatorApplication.Name = "lblDamperActuatorApplication"
        Me.lblDamperActuatorApplication.Size = New System.Drawing.Size(186, 14)
        Me.lblDamperActuatorApplication.TabIndex = 50
        Me.lblDamperActuatorApplication.Text = "Damper Actuator Application"
        '
        'cbxActuatorModelNumber
        '
        Me.cbxActuatorModelNumber.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxActuatorModelNumber.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxActuatorModelNumber.FormattingEnabled = True
        Me.cbxActuatorModelNumber.Location = New System.Drawing.Point(564, 38)
        Me.cbxActuatorModelNumber.Name = "cbxActuatorModelNumber"
        Me.cbxActuatorModelNumber.Size = New System.Drawing.Size(133, 21)
        Me.cbxActuatorModelNumber.TabIndex = 1
        '
        'lblActuatorModelNumber
        '
        Me.lblActuatorModelNumber.Location = New System.Drawing.Point(364, 41)
        Me.lblActuatorModelNumber.Name = "lblActuatorModelNumber"
        Me.lblActuatorModelNumber.Size = New System.Drawing.Size(194, 13)
        Me.lblActuatorModelNumber.TabIndex = 3
        Me.lblActuatorModelNumber.Text = "Actuator Model Number:"
        Me.lblActuatorModelNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxDamperActuatorManufacturer
        '
        Me.cbxDamperActuatorManufacturer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxDamperActuatorManufacturer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxDamperActuatorManufacturer.DropDownWidth = 180
        Me.cbxDamperActuatorManufacturer.FormattingEnabled = True
        Me.cbxDamperActuatorManufacturer.Location = New System.Drawing.Point(206, 38)
        Me.cbxDamperActuatorManufacturer.Name = "cbxDamperActuatorManufacturer"
        Me.cbxDamperActuatorManufacturer.Size = New System.Drawing.Size(133, 21)
        Me.cbxDamperActuatorManufacturer.TabIndex = 0
        '
        'lblDamperActuatorManufacturer
        '
        Me.lblDamperActuatorManufacturer.Location = New System.Drawing.Point(6, 41)
        Me.lblDamperActuatorManufacturer.Name = "lblDamperActuatorManufacturer"
        Me.lblDamperActuatorManufacturer.Size = New System.Drawing.Size(194, 13)
        Me.lblDamperActuatorManufacturer.TabIndex = 2
        Me.lblDamperActuatorManufacturer.Text = "Damper Actuator Manufacturer:"
        Me.lblDamperActuatorManufacturer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpDamperActuatorRetrofitTypes
        '
        Me.grpDamperActuatorRetrofitTypes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDamperActuatorRetrofitTypes.BackColor = System.Drawing.Color.White
        Me.grpDamperActuatorRetrofitTypes.Controls.Add(Me.lblDamperActuatorTypes)
        Me.grpDamperActuatorRetrofitTypes.Controls.Add(Me.btnClearAll)
        Me.grpDamperActuatorRetrofitTypes.Controls.Add(Me.pbRetrofit)
        Me.grpDamperActuatorRetrofitTypes.Location = New System.Drawing.Point(7, 35)
        Me.grpDamperActuatorRetrofitTypes.Name = "grpDamperActuatorRetrofitTypes"
        Me.grpDamperActuatorRetrofitTypes.Size = New System.Drawing.Size(1185, 106)
        Me.grpDamperActuatorRetrofitTypes.TabIndex = 0
        Me.grpDamperActuatorRetrofitTypes.TabStop = False
        '
        'lblDamperActuatorTypes
        '
        Me.lblDamperActuatorTypes.AutoSize = True
        Me.lblDamperActuatorTypes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDamperActuatorTypes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDamperActuatorTypes.Location = New System.Drawing.Point(6, 10)
        Me.lblDamperActuatorTypes.Name = "lblDamperActuatorTypes"
        Me.lblDamperActuatorTypes.Size = New System.Drawing.Size(199, 14)
        Me.lblDamperActuatorTypes.TabIndex = 49
        Me.lblDamperActuatorTypes.Text = "Filter By Damper Actuator Type"
        '
        'btnClearAll
        '
        Me.btnClearAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClearAll.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnClearAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAll.ForeColor = System.Drawing.Color.White
        Me.btnClearAll.Location = New System.Drawing.Point(1104, 11)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(75, 23)
        Me.btnClearAll.TabIndex = 48
        Me.btnClearAll.Text = "Clear All"
        Me.btnClearAll.UseVisualStyleBackColor = False
        '
        'pbRetrofit
        '
        Me.pbRetrofit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbRetrofit.Image = CType(resources.GetObject("pbRetrofit.Image"), System.Drawing.Image)
        Me.pbRetrofit.Location = New System.Drawing.Point(931, 40)
        Me.pbRetrofit.Name = "pbRetrofit"
        Me.pbRetrofit.Size = New System.Drawing.Size(245, 60)
        Me.pbRetrofit.TabIndex = 47
        Me.pbRetrofit.TabStop = False
        '
        'grpValveRetrofitApplication
        '
        Me.grpValveRetrofitApplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpValveRetrofitApplication.BackColor = System.Drawing.Color.White
        Me.grpValveRetrofitApplication.Controls.Add(Me.btnClearValveApplication)
        Me.grpValveRetrofitApplication.Controls.Add(Me.lblValveApplication)
        Me.grpValveRetrofitApplication.Controls.Add(Me.cbxValvePattern)
        Me.grpValveRetrofitApplication.Controls.Add(Me.cbxValveManufacturer)
        Me.grpValveRetrofitApplication.Controls.Add(Me.lblValveManufacturer)
        Me.grpValveRetrofitApplication.Controls.Add(Me.lblValvePattern)
        Me.grpValveRetrofitApplication.Controls.Add(Me.cbxValveModelNumber)
        Me.grpValveRetrofitApplication.Controls.Add(Me.lblValveModelNumber)
        Me.grpValveRetrofitApplication.Controls.Add(Me.txtValveDescAndConfig)
        Me.grpValveRetrofitApplication.Controls.Add(Me.cbxValveType)
        Me.grpValveRetrofitApplication.Controls.Add(Me.lblValveType)
        Me.grpValveRetrofitApplication.Controls.Add(Me.lblValveDescAndConfig)
        Me.grpValveRetrofitApplication.Controls.Add(Me.lblValveSize)
        Me.grpValveRetrofitApplication.Controls.Add(Me.cbxValveCloseOffPressure)
        Me.grpValveRetrofitApplication.Controls.Add(Me.cbxValveSize)
        Me.grpValveRetrofitApplication.Controls.Add(Me.lblCloseOffPressure)
        Me.grpValveRetrofitApplication.Enabled = False
        Me.grpValveRetrofitApplication.Location = New System.Drawing.Point(7, 229)
        Me.grpValveRetrofitApplication.Name = "grpValveRetrofitApplication"
        Me.grpValveRetrofitApplication.Size = New System.Drawing.Size(1185, 127)
        Me.grpValveRetrofitApplication.TabIndex = 2
        Me.grpValveRetrofitApplication.TabStop = False
        '
        'btnClearValveApplication
        '
        Me.btnClearValveApplication.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearValveApplication.AutoSize = True
        Me.btnClearValveApplication.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClearValveApplication.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearValveApplication.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnClearValveApplication.ForeColor = System.Drawing.Color.White
        Me.btnClearValveApplication.Location = New System.Drawing.Point(1051, 13)
        Me.btnClearValveApplication.Name = "btnClearValveApplication"
        Me.btnClearValveApplication.Size = New System.Drawing.Size(128, 25)
        Me.btnClearValveApplication.TabIndex = 56
        Me.btnClearValveApplication.Text = "Clear Value Application"
        Me.btnClearValveApplication.UseVisualStyleBackColor = False
        '
        'lblValveApplication
        '
        Me.lblValveApplication.AutoSize = True
        Me.lblValveApplication.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValveApplication.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblValveApplication.Location = New System.Drawing.Point(6, 18)
        Me.lblValveApplication.Name = "lblValveApplication"
        Me.lblValveApplication.Size = New System.Drawing.Size(112, 14)
        Me.lblValveApplication.TabIndex = 51
        Me.lblValveApplication.Text = "Valve Application"
        '
        'cbxValvePattern
        '
        Me.cbxValvePattern.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxValvePattern.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxValvePattern.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxValvePattern.FormattingEnabled = True
        Me.cbxValvePattern.Location = New System.Drawing.Point(931, 73)
        Me.cbxValvePattern.Name = "cbxValvePattern"
        Me.cbxValvePattern.Size = New System.Drawing.Size(152, 21)
        Me.cbxValvePattern.TabIndex = 5
        '
        'cbxValveManufacturer
        '
        Me.cbxValveManufacturer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxValveManufacturer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxValveManufacturer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxValveManufacturer.FormattingEnabled = True
        Me.cbxValveManufacturer.Location = New System.Drawing.Point(561, 46)
        Me.cbxValveManufacturer.Name = "cbxValveManufacturer"
        Me.cbxValveManufacturer.Size = New System.Drawing.Size(182, 21)
        Me.cbxValveManufacturer.TabIndex = 1
        '
        'lblValveManufacturer
        '
        Me.lblValveManufacturer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValveManufacturer.Location = New System.Drawing.Point(443, 49)
        Me.lblValveManufacturer.Name = "lblValveManufacturer"
        Me.lblValveManufacturer.Size = New System.Drawing.Size(110, 13)
        Me.lblValveManufacturer.TabIndex = 8
        Me.lblValveManufacturer.Text = "Valve Manufacturer:"
        Me.lblValveManufacturer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValvePattern
        '
        Me.lblValvePattern.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValvePattern.Location = New System.Drawing.Point(796, 79)
        Me.lblValvePattern.Name = "lblValvePattern"
        Me.lblValvePattern.Size = New System.Drawing.Size(129, 13)
        Me.lblValvePattern.TabIndex = 12
        Me.lblValvePattern.Text = "Valve Pattern:"
        Me.lblValvePattern.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxValveModelNumber
        '
        Me.cbxValveModelNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxValveModelNumber.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxValveModelNumber.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxValveModelNumber.DropDownWidth = 250
        Me.cbxValveModelNumber.FormattingEnabled = True
        Me.cbxValveModelNumber.Location = New System.Drawing.Point(931, 46)
        Me.cbxValveModelNumber.Name = "cbxValveModelNumber"
        Me.cbxValveModelNumber.Size = New System.Drawing.Size(172, 21)
        Me.cbxValveModelNumber.TabIndex = 2
        '
        'lblValveModelNumber
        '
        Me.lblValveModelNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValveModelNumber.Location = New System.Drawing.Point(749, 49)
        Me.lblValveModelNumber.Name = "lblValveModelNumber"
        Me.lblValveModelNumber.Size = New System.Drawing.Size(176, 13)
        Me.lblValveModelNumber.TabIndex = 9
        Me.lblValveModelNumber.Text = "Valve Model Number:"
        Me.lblValveModelNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtValveDescAndConfig
        '
        Me.txtValveDescAndConfig.Location = New System.Drawing.Point(173, 100)
        Me.txtValveDescAndConfig.Name = "txtValveDescAndConfig"
        Me.txtValveDescAndConfig.Size = New System.Drawing.Size(152, 20)
        Me.txtValveDescAndConfig.TabIndex = 6
        '
        'cbxValveType
        '
        Me.cbxValveType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxValveType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxValveType.FormattingEnabled = True
        Me.cbxValveType.Location = New System.Drawing.Point(173, 46)
        Me.cbxValveType.Name = "cbxValveType"
        Me.cbxValveType.Size = New System.Drawing.Size(182, 21)
        Me.cbxValveType.TabIndex = 0
        '
        'lblValveType
        '
        Me.lblValveType.BackColor = System.Drawing.Color.White
        Me.lblValveType.Location = New System.Drawing.Point(18, 49)
        Me.lblValveType.Name = "lblValveType"
        Me.lblValveType.Size = New System.Drawing.Size(143, 13)
        Me.lblValveType.TabIndex = 7
        Me.lblValveType.Text = "Valve Type:"
        Me.lblValveType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValveDescAndConfig
        '
        Me.lblValveDescAndConfig.Location = New System.Drawing.Point(32, 102)
        Me.lblValveDescAndConfig.Name = "lblValveDescAndConfig"
        Me.lblValveDescAndConfig.Size = New System.Drawing.Size(129, 13)
        Me.lblValveDescAndConfig.TabIndex = 13
        Me.lblValveDescAndConfig.Text = "Valve Description:"
        Me.lblValveDescAndConfig.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValveSize
        '
        Me.lblValveSize.Location = New System.Drawing.Point(29, 76)
        Me.lblValveSize.Name = "lblValveSize"
        Me.lblValveSize.Size = New System.Drawing.Size(132, 13)
        Me.lblValveSize.TabIndex = 10
        Me.lblValveSize.Text = "Valve Size:"
        Me.lblValveSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxValveCloseOffPressure
        '
        Me.cbxValveCloseOffPressure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxValveCloseOffPressure.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxValveCloseOffPressure.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxValveCloseOffPressure.FormattingEnabled = True
        Me.cbxValveCloseOffPressure.Location = New System.Drawing.Point(561, 76)
        Me.cbxValveCloseOffPressure.Name = "cbxValveCloseOffPressure"
        Me.cbxValveCloseOffPressure.Size = New System.Drawing.Size(152, 21)
        Me.cbxValveCloseOffPressure.TabIndex = 4
        '
        'cbxValveSize
        '
        Me.cbxValveSize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxValveSize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxValveSize.FormattingEnabled = True
        Me.cbxValveSize.Location = New System.Drawing.Point(173, 73)
        Me.cbxValveSize.Name = "cbxValveSize"
        Me.cbxValveSize.Size = New System.Drawing.Size(152, 21)
        Me.cbxValveSize.TabIndex = 3
        '
        'lblCloseOffPressure
        '
        Me.lblCloseOffPressure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCloseOffPressure.Location = New System.Drawing.Point(424, 79)
        Me.lblCloseOffPressure.Name = "lblCloseOffPressure"
        Me.lblCloseOffPressure.Size = New System.Drawing.Size(129, 13)
        Me.lblCloseOffPressure.TabIndex = 11
        Me.lblCloseOffPressure.Text = "Close Off Pressure:"
        Me.lblCloseOffPressure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnRetrofitManualSelection
        '
        Me.btnRetrofitManualSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRetrofitManualSelection.AutoSize = True
        Me.btnRetrofitManualSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnRetrofitManualSelection.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnRetrofitManualSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRetrofitManualSelection.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnRetrofitManualSelection.ForeColor = System.Drawing.Color.White
        Me.btnRetrofitManualSelection.Location = New System.Drawing.Point(959, 5)
        Me.btnRetrofitManualSelection.Name = "btnRetrofitManualSelection"
        Me.btnRetrofitManualSelection.Size = New System.Drawing.Size(128, 25)
        Me.btnRetrofitManualSelection.TabIndex = 48
        Me.btnRetrofitManualSelection.Text = "Manual Selection"
        Me.btnRetrofitManualSelection.UseVisualStyleBackColor = False
        '
        'btnQuickQuote
        '
        Me.btnQuickQuote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuickQuote.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnQuickQuote.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnQuickQuote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuickQuote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuickQuote.ForeColor = System.Drawing.Color.White
        Me.btnQuickQuote.Location = New System.Drawing.Point(1093, 6)
        Me.btnQuickQuote.Name = "btnQuickQuote"
        Me.btnQuickQuote.Size = New System.Drawing.Size(99, 23)
        Me.btnQuickQuote.TabIndex = 67
        Me.btnQuickQuote.Text = "Quick Quote"
        Me.btnQuickQuote.UseVisualStyleBackColor = False
        '
        'uctDamperActuatorRetrofitPartSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnQuickQuote)
        Me.Controls.Add(Me.btnRetrofitManualSelection)
        Me.Controls.Add(Me.grpValveRetrofitApplication)
        Me.Controls.Add(Me.grpValveAccessoryAndLinkageSelection)
        Me.Controls.Add(Me.grpDamperActuatorApplication)
        Me.Controls.Add(Me.grpDamperActuatorRetrofitTypes)
        Me.Name = "uctDamperActuatorRetrofitPartSelection"
        Me.Size = New System.Drawing.Size(1200, 755)
        Me.grpValveAccessoryAndLinkageSelection.ResumeLayout(False)
        Me.grpValveAccessoryAndLinkageSelection.PerformLayout()
        CType(Me.dgvRetrofit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDamperActuatorApplication.ResumeLayout(False)
        Me.grpDamperActuatorApplication.PerformLayout()
        Me.grpDamperActuatorRetrofitTypes.ResumeLayout(False)
        Me.grpDamperActuatorRetrofitTypes.PerformLayout()
        CType(Me.pbRetrofit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpValveRetrofitApplication.ResumeLayout(False)
        Me.grpValveRetrofitApplication.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpValveAccessoryAndLinkageSelection As System.Windows.Forms.GroupBox
    Friend WithEvents grpDamperActuatorApplication As System.Windows.Forms.GroupBox
    Friend WithEvents grpDamperActuatorRetrofitTypes As System.Windows.Forms.GroupBox
    Friend WithEvents grpValveRetrofitApplication As System.Windows.Forms.GroupBox
    Friend WithEvents cbxActuatorModelNumber As System.Windows.Forms.ComboBox
    Friend WithEvents lblActuatorModelNumber As System.Windows.Forms.Label
    Friend WithEvents cbxDamperActuatorManufacturer As System.Windows.Forms.ComboBox
    Friend WithEvents lblDamperActuatorManufacturer As System.Windows.Forms.Label
    Friend WithEvents cbxValveManufacturer As System.Windows.Forms.ComboBox
    Friend WithEvents lblValveManufacturer As System.Windows.Forms.Label
    Friend WithEvents lblValveDescAndConfig As System.Windows.Forms.Label
    Friend WithEvents cbxValveModelNumber As System.Windows.Forms.ComboBox
    Friend WithEvents lblValveModelNumber As System.Windows.Forms.Label
    Friend WithEvents cbxValveType As System.Windows.Forms.ComboBox
    Friend WithEvents lblValveType As System.Windows.Forms.Label
    Friend WithEvents cbxValveSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblValveSize As System.Windows.Forms.Label
    Friend WithEvents cbxValveCloseOffPressure As System.Windows.Forms.ComboBox
    Friend WithEvents lblCloseOffPressure As System.Windows.Forms.Label
    Friend WithEvents cbxAuxilliarySwitch As System.Windows.Forms.ComboBox
    Friend WithEvents lblRetrofitAuxilliarySwitch As System.Windows.Forms.Label
    Friend WithEvents cbxNominalVoltage As System.Windows.Forms.ComboBox
    Friend WithEvents lblRetrofitNominalVoltage As System.Windows.Forms.Label
    Friend WithEvents cbxControlSignal As System.Windows.Forms.ComboBox
    Friend WithEvents lblRetrofitControlSignal As System.Windows.Forms.Label
    Friend WithEvents cbxType As System.Windows.Forms.ComboBox
    Friend WithEvents lblRetrofitType As System.Windows.Forms.Label
    Friend WithEvents txtValveDescAndConfig As System.Windows.Forms.TextBox
    Friend WithEvents btnAddToSchedule As System.Windows.Forms.Button
    Friend WithEvents cbxValvePattern As System.Windows.Forms.ComboBox
    Friend WithEvents lblValvePattern As System.Windows.Forms.Label
    Friend WithEvents btnUpdateSchedule As System.Windows.Forms.Button
    Friend WithEvents btnAddLinkageOnly As System.Windows.Forms.Button
    Friend WithEvents pbRetrofit As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetrofitManualSelection As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents btnQuickQuote As System.Windows.Forms.Button
    Friend WithEvents lblDamperActuatorTypes As System.Windows.Forms.Label
    Friend WithEvents lblDamperActuatorApplication As System.Windows.Forms.Label
    Friend WithEvents lblValveApplication As System.Windows.Forms.Label
    Friend WithEvents lblActuatorSelection As System.Windows.Forms.Label
    Friend WithEvents pnlRecommendedColor As System.Windows.Forms.Panel
    Friend WithEvents dgvRetrofit As Aldenor.Dalvirix.DalvirixDataGridView
    Friend WithEvents dgcRetrofitActuator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitVoltage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitTorque As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitRunTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitControlSignal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitAuxSwitch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitCloseOffPressure As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitDatasheet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitActQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitLinkage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetrofitAccessory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblRetrofitRemarks As System.Windows.Forms.Label
    Friend WithEvents lblRecommendedKey As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lnkDamperSizing As System.Windows.Forms.LinkLabel
    Friend WithEvents txtDisclaimerRetrofit As System.Windows.Forms.TextBox
    Friend WithEvents btnClearActuatorSelection As System.Windows.Forms.Button
    Friend WithEvents btnClearValveApplication As System.Windows.Forms.Button

End Class
