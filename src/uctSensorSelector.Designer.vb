<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctSensorSelector
    Inherits Aldenor.Dalvirix.DalvirixPartSelector

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpSensorTypes = New System.Windows.Forms.GroupBox()
        Me.grpSensorApplication = New System.Windows.Forms.GroupBox()
        Me.lblSensorMedium = New System.Windows.Forms.Label()
        Me.cbxSensorMedium = New System.Windows.Forms.ComboBox()
        Me.btnAddSensorManually = New System.Windows.Forms.Button()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.grpSensorSelection = New System.Windows.Forms.GroupBox()
        Me.dgvSensors = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgcSensorModelNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorApplication = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorMeasuredValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorOutputSignal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorPowerSupply = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorDisplayType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorProbeLength = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorHumidityRange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorCO2Range = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorFlowRange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorValveSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorMountingType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorMountingTypeDuct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorNemaRating = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorIECRating = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSensorDatasheet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnMeasuringRange = New System.Windows.Forms.Button()
        Me.btnAddToSchedule = New System.Windows.Forms.Button()
        Me.grpSensorApplication.SuspendLayout()
        Me.grpSensorSelection.SuspendLayout()
        CType(Me.dgvSensors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpSensorTypes
        '
        Me.grpSensorTypes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSensorTypes.BackColor = System.Drawing.Color.White
        Me.grpSensorTypes.Location = New System.Drawing.Point(7, 3)
        Me.grpSensorTypes.Name = "grpSensorTypes"
        Me.grpSensorTypes.Size = New System.Drawing.Size(1185, 90)
        Me.grpSensorTypes.TabIndex = 0
        Me.grpSensorTypes.TabStop = False
        Me.grpSensorTypes.Text = "Sensor Type"
        '
        'grpSensorApplication
        '
        Me.grpSensorApplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSensorApplication.BackColor = System.Drawing.Color.White
        Me.grpSensorApplication.Controls.Add(Me.lblSensorMedium)
        Me.grpSensorApplication.Controls.Add(Me.cbxSensorMedium)
        Me.grpSensorApplication.Controls.Add(Me.btnAddSensorManually)
        Me.grpSensorApplication.Controls.Add(Me.btnClearAll)
        Me.grpSensorApplication.Location = New System.Drawing.Point(7, 96)
        Me.grpSensorApplication.Name = "grpSensorApplication"
        Me.grpSensorApplication.Size = New System.Drawing.Size(1185, 52)
        Me.grpSensorApplication.TabIndex = 1
        Me.grpSensorApplication.TabStop = False
        Me.grpSensorApplication.Text = "Application Parameters"
        '
        'lblSensorMedium
        '
        Me.lblSensorMedium.AutoSize = True
        Me.lblSensorMedium.Location = New System.Drawing.Point(9, 22)
        Me.lblSensorMedium.Name = "lblSensorMedium"
        Me.lblSensorMedium.Size = New System.Drawing.Size(80, 13)
        Me.lblSensorMedium.TabIndex = 0
        Me.lblSensorMedium.Text = "Medium:"
        Me.lblSensorMedium.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxSensorMedium
        '
        Me.cbxSensorMedium.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSensorMedium.FormattingEnabled = True
        Me.cbxSensorMedium.Location = New System.Drawing.Point(95, 19)
        Me.cbxSensorMedium.Name = "cbxSensorMedium"
        Me.cbxSensorMedium.Size = New System.Drawing.Size(160, 21)
        Me.cbxSensorMedium.TabIndex = 1
        '
        'btnAddSensorManually
        '
        Me.btnAddSensorManually.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddSensorManually.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnAddSensorManually.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddSensorManually.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnAddSensorManually.ForeColor = System.Drawing.Color.White
        Me.btnAddSensorManually.Location = New System.Drawing.Point(856, 17)
        Me.btnAddSensorManually.Name = "btnAddSensorManually"
        Me.btnAddSensorManually.Size = New System.Drawing.Size(156, 25)
        Me.btnAddSensorManually.TabIndex = 2
        Me.btnAddSensorManually.Text = "Manual Selection"
        Me.btnAddSensorManually.UseVisualStyleBackColor = False
        '
        'btnClearAll
        '
        Me.btnClearAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClearAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearAll.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnClearAll.ForeColor = System.Drawing.Color.White
        Me.btnClearAll.Location = New System.Drawing.Point(1018, 17)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(156, 25)
        Me.btnClearAll.TabIndex = 3
        Me.btnClearAll.Text = "Clear All"
        Me.btnClearAll.UseVisualStyleBackColor = False
        '
        'grpSensorSelection
        '
        Me.grpSensorSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSensorSelection.BackColor = System.Drawing.Color.White
        Me.grpSensorSelection.Controls.Add(Me.dgvSensors)
        Me.grpSensorSelection.Controls.Add(Me.btnMeasuringRange)
        Me.grpSensorSelection.Controls.Add(Me.btnAddToSchedule)
        Me.grpSensorSelection.Location = New System.Drawing.Point(7, 151)
        Me.grpSensorSelection.Name = "grpSensorSelection"
        Me.grpSensorSelection.Size = New System.Drawing.Size(1185, 260)
        Me.grpSensorSelection.TabIndex = 2
        Me.grpSensorSelection.TabStop = False
        Me.grpSensorSelection.Text = "Sensor Selection"
        '
        'dgvSensors
        '
        Me.dgvSensors.AllowUserToAddRows = False
        Me.dgvSensors.AllowUserToDeleteRows = False
        Me.dgvSensors.AllowUserToResizeRows = False
        Me.dgvSensors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSensors.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSensors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSensors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcSensorModelNum, Me.dgcSensorApplication, Me.dgcSensorMeasuredValue, Me.dgcSensorOutputSignal, Me.dgcSensorPowerSupply, Me.dgcSensorDisplayType, Me.dgcSensorProbeLength, Me.dgcSensorHumidityRange, Me.dgcSensorCO2Range, Me.dgcSensorFlowRange, Me.dgcSensorValveSize, Me.dgcSensorMountingType, Me.dgcSensorMountingTypeDuct, Me.dgcSensorNemaRating, Me.dgcSensorIECRating, Me.dgcSensorDatasheet})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSensors.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSensors.IgnoreSelectionChanged = False
        Me.dgvSensors.Location = New System.Drawing.Point(9, 20)
        Me.dgvSensors.MultiSelect = False
        Me.dgvSensors.Name = "dgvSensors"
        Me.dgvSensors.ReadOnly = True
        Me.dgvSensors.RowHeadersVisible = False
        Me.dgvSensors.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSensors.Size = New System.Drawing.Size(1165, 195)
        Me.dgvSensors.TabIndex = 0
        '
        'dgcSensorModelNum
        '
        Me.dgcSensorModelNum.DataPropertyName = "MfgPartNumber"
        Me.dgcSensorModelNum.HeaderText = "Model Number"
        Me.dgcSensorModelNum.Name = "dgcSensorModelNum"
        Me.dgcSensorModelNum.ReadOnly = True
        '
        'dgcSensorApplication
        '
        Me.dgcSensorApplication.DataPropertyName = "SensorApplicationFlagsText"
        Me.dgcSensorApplication.HeaderText = "Application"
        Me.dgcSensorApplication.Name = "dgcSensorApplication"
        Me.dgcSensorApplication.ReadOnly = True
        '
        'dgcSensorMeasuredValue
        '
        Me.dgcSensorMeasuredValue.DataPropertyName = "SensorMeasuredValueFlagsText"
        Me.dgcSensorMeasuredValue.HeaderText = "Measured Value"
        Me.dgcSensorMeasuredValue.Name = "dgcSensorMeasuredValue"
        Me.dgcSensorMeasuredValue.ReadOnly = True
        '
        'dgcSensorOutputSignal
        '
        Me.dgcSensorOutputSignal.DataPropertyName = "SensorOutputSignalFlagsText"
        Me.dgcSensorOutputSignal.HeaderText = "Output Signal"
        Me.dgcSensorOutputSignal.Name = "dgcSensorOutputSignal"
        Me.dgcSensorOutputSignal.ReadOnly = True
        '
        'dgcSensorPowerSupply
        '
        Me.dgcSensorPowerSupply.DataPropertyName = "SensorPowerSupplyDCText"
        Me.dgcSensorPowerSupply.HeaderText = "Power Supply"
        Me.dgcSensorPowerSupply.Name = "dgcSensorPowerSupply"
        Me.dgcSensorPowerSupply.ReadOnly = True
        '
        'dgcSensorDisplayType
        '
        Me.dgcSensorDisplayType.DataPropertyName = "SensorDisplayTypeText"
        Me.dgcSensorDisplayType.HeaderText = "Display"
        Me.dgcSensorDisplayType.Name = "dgcSensorDisplayType"
        Me.dgcSensorDisplayType.ReadOnly = True
        '
        'dgcSensorProbeLength
        '
        Me.dgcSensorProbeLength.DataPropertyName = "SensorProbeLengthMetricText"
        Me.dgcSensorProbeLength.HeaderText = "Probe Length"
        Me.dgcSensorProbeLength.Name = "dgcSensorProbeLength"
        Me.dgcSensorProbeLength.ReadOnly = True
        '
        'dgcSensorHumidityRange
        '
        Me.dgcSensorHumidityRange.DataPropertyName = "SensorRelativeHumidityRangeFlagsText"
        Me.dgcSensorHumidityRange.HeaderText = "Humidity Range"
        Me.dgcSensorHumidityRange.Name = "dgcSensorHumidityRange"
        Me.dgcSensorHumidityRange.ReadOnly = True
        '
        'dgcSensorCO2Range
        '
        Me.dgcSensorCO2Range.DataPropertyName = "SensorCO2RangeText"
        Me.dgcSensorCO2Range.HeaderText = "CO2 Range"
        Me.dgcSensorCO2Range.Name = "dgcSensorCO2Range"
        Me.dgcSensorCO2Range.ReadOnly = True
        '
        'dgcSensorFlowRange
        '
        Me.dgcSensorFlowRange.DataPropertyName = "SensorFlowRangeText"
        Me.dgcSensorFlowRange.HeaderText = "Flow Range"
        Me.dgcSensorFlowRange.Name = "dgcSensorFlowRange"
        Me.dgcSensorFlowRange.ReadOnly = True
        '
        'dgcSensorValveSize
        '
        Me.dgcSensorValveSize.DataPropertyName = "SensorValveSizeText"
        Me.dgcSensorValveSize.HeaderText = "Valve Size"
        Me.dgcSensorValveSize.Name = "dgcSensorValveSize"
        Me.dgcSensorValveSize.ReadOnly = True
        '
        'dgcSensorMountingType
        '
        Me.dgcSensorMountingType.DataPropertyName = "SensorMountingTypeText"
        Me.dgcSensorMountingType.HeaderText = "Mounting"
        Me.dgcSensorMountingType.Name = "dgcSensorMountingType"
        Me.dgcSensorMountingType.ReadOnly = True
        '
        'dgcSensorMountingTypeDuct
        '
        Me.dgcSensorMountingTypeDuct.DataPropertyName = "SensorMountingTypeDuctText"
        Me.dgcSensorMountingTypeDuct.HeaderText = "Duct Mounting"
        Me.dgcSensorMountingTypeDuct.Name = "dgcSensorMountingTypeDuct"
        Me.dgcSensorMountingTypeDuct.ReadOnly = True
        '
        'dgcSensorNemaRating
        '
        Me.dgcSensorNemaRating.DataPropertyName = "SensorNemaRatingText"
        Me.dgcSensorNemaRating.HeaderText = "NEMA Rating"
        Me.dgcSensorNemaRating.Name = "dgcSensorNemaRating"
        Me.dgcSensorNemaRating.ReadOnly = True
        '
        'dgcSensorIECRating
        '
        Me.dgcSensorIECRating.DataPropertyName = "SensorIECRatingText"
        Me.dgcSensorIECRating.HeaderText = "IEC Rating"
        Me.dgcSensorIECRating.Name = "dgcSensorIECRating"
        Me.dgcSensorIECRating.ReadOnly = True
        '
        'dgcSensorDatasheet
        '
        Me.dgcSensorDatasheet.DataPropertyName = "SensorDatasheet"
        Me.dgcSensorDatasheet.HeaderText = "Datasheet"
        Me.dgcSensorDatasheet.Name = "dgcSensorDatasheet"
        Me.dgcSensorDatasheet.ReadOnly = True
        '
        'btnMeasuringRange
        '
        Me.btnMeasuringRange.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnMeasuringRange.Enabled = False
        Me.btnMeasuringRange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMeasuringRange.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnMeasuringRange.ForeColor = System.Drawing.Color.White
        Me.btnMeasuringRange.Location = New System.Drawing.Point(9, 225)
        Me.btnMeasuringRange.Name = "btnMeasuringRange"
        Me.btnMeasuringRange.Size = New System.Drawing.Size(156, 25)
        Me.btnMeasuringRange.TabIndex = 1
        Me.btnMeasuringRange.Text = "Measuring Range"
        Me.btnMeasuringRange.UseVisualStyleBackColor = False
        '
        'btnAddToSchedule
        '
        Me.btnAddToSchedule.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddToSchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnAddToSchedule.Enabled = False
        Me.btnAddToSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddToSchedule.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnAddToSchedule.ForeColor = System.Drawing.Color.White
        Me.btnAddToSchedule.Location = New System.Drawing.Point(1018, 225)
        Me.btnAddToSchedule.Name = "btnAddToSchedule"
        Me.btnAddToSchedule.Size = New System.Drawing.Size(156, 25)
        Me.btnAddToSchedule.TabIndex = 2
        Me.btnAddToSchedule.Text = "Add To Schedule"
        Me.btnAddToSchedule.UseVisualStyleBackColor = False
        '
        'uctSensorSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.grpSensorSelection)
        Me.Controls.Add(Me.grpSensorApplication)
        Me.Controls.Add(Me.grpSensorTypes)
        Me.Name = "uctSensorSelector"
        Me.Size = New System.Drawing.Size(1200, 420)
        Me.grpSensorApplication.ResumeLayout(False)
        Me.grpSensorSelection.ResumeLayout(False)
        CType(Me.dgvSensors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpSensorTypes As System.Windows.Forms.GroupBox
    Friend WithEvents grpSensorApplication As System.Windows.Forms.GroupBox
    Friend WithEvents lblSensorMedium As System.Windows.Forms.Label
    Friend WithEvents cbxSensorMedium As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddSensorManually As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents grpSensorSelection As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSensors As DalvirixDataGridView
    Friend WithEvents dgcSensorModelNum As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorApplication As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorMeasuredValue As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorOutputSignal As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorPowerSupply As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorDisplayType As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorProbeLength As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorHumidityRange As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorCO2Range As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorFlowRange As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorValveSize As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorMountingType As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorMountingTypeDuct As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorNemaRating As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorIECRating As DataGridViewTextBoxColumn
    Friend WithEvents dgcSensorDatasheet As DataGridViewTextBoxColumn
    Friend WithEvents btnMeasuringRange As System.Windows.Forms.Button
    Friend WithEvents btnAddToSchedule As System.Windows.Forms.Button

End Class
