<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportBuilder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportBuilder))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnConfigure = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.dgvFilteredParts = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tcFilters = New System.Windows.Forms.TabControl()
        Me.tpValveAssemblies = New System.Windows.Forms.TabPage()
        Me.cbxVoltage = New System.Windows.Forms.ComboBox()
        Me.cbxActuatorType = New System.Windows.Forms.ComboBox()
        Me.cbxControlSignal = New System.Windows.Forms.ComboBox()
        Me.cbxNemaRating = New System.Windows.Forms.ComboBox()
        Me.cbxBodyPattern = New System.Windows.Forms.ComboBox()
        Me.cbxSize = New System.Windows.Forms.ComboBox()
        Me.cbxValveFamily = New System.Windows.Forms.ComboBox()
        Me.cbxMedium = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxVaUseInExport = New System.Windows.Forms.CheckBox()
        Me.tpDamperActuators = New System.Windows.Forms.TabPage()
        Me.cbxDamperNemaRating = New System.Windows.Forms.ComboBox()
        Me.cbxDamperActuatorType = New System.Windows.Forms.ComboBox()
        Me.cbxTorque = New System.Windows.Forms.ComboBox()
        Me.cbxDamperVoltage = New System.Windows.Forms.ComboBox()
        Me.cbxDamperControlSignal = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxDaUseInExport = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tpValveRetrofit = New System.Windows.Forms.TabPage()
        Me.cbxValveType = New System.Windows.Forms.ComboBox()
        Me.cbxManufacturer = New System.Windows.Forms.ComboBox()
        Me.cbxValvePattern = New System.Windows.Forms.ComboBox()
        Me.cbxValveSize = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbxVrUseInExport = New System.Windows.Forms.CheckBox()
        Me.tpDamperRetrofit = New System.Windows.Forms.TabPage()
        Me.cbxDamperManufacturer = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cbxDrUseInExport = New System.Windows.Forms.CheckBox()
        Me.tpPipingPackage = New System.Windows.Forms.TabPage()
        Me.cbxExtensions = New System.Windows.Forms.ComboBox()
        Me.cbxPipingSize = New System.Windows.Forms.ComboBox()
        Me.cbxPtPorts = New System.Windows.Forms.ComboBox()
        Me.cbxComponentType = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbxPpUseInExport = New System.Windows.Forms.CheckBox()
        Me.tpAccessories = New System.Windows.Forms.TabPage()
        Me.cbxActuatorFamily = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cbxType = New System.Windows.Forms.ComboBox()
        Me.cbxValveAccessoryFamily = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbxAccUseInExport = New System.Windows.Forms.CheckBox()
        Me.txtRowCount = New System.Windows.Forms.TextBox()
        CType(Me.dgvFilteredParts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcFilters.SuspendLayout()
        Me.tpValveAssemblies.SuspendLayout()
        Me.tpDamperActuators.SuspendLayout()
        Me.tpValveRetrofit.SuspendLayout()
        Me.tpDamperRetrofit.SuspendLayout()
        Me.tpPipingPackage.SuspendLayout()
        Me.tpAccessories.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(777, 533)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnConfigure
        '
        Me.btnConfigure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConfigure.Location = New System.Drawing.Point(12, 533)
        Me.btnConfigure.Name = "btnConfigure"
        Me.btnConfigure.Size = New System.Drawing.Size(125, 23)
        Me.btnConfigure.TabIndex = 6
        Me.btnConfigure.Text = "Configure Columns"
        Me.btnConfigure.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Location = New System.Drawing.Point(143, 533)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 7
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'dgvFilteredParts
        '
        Me.dgvFilteredParts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvFilteredParts.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvFilteredParts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFilteredParts.Location = New System.Drawing.Point(12, 191)
        Me.dgvFilteredParts.Name = "dgvFilteredParts"
        Me.dgvFilteredParts.Size = New System.Drawing.Size(840, 336)
        Me.dgvFilteredParts.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(56, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Medium:"
        '
        'tcFilters
        '
        Me.tcFilters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcFilters.Controls.Add(Me.tpValveAssemblies)
        Me.tcFilters.Controls.Add(Me.tpDamperActuators)
        Me.tcFilters.Controls.Add(Me.tpValveRetrofit)
        Me.tcFilters.Controls.Add(Me.tpDamperRetrofit)
        Me.tcFilters.Controls.Add(Me.tpPipingPackage)
        Me.tcFilters.Controls.Add(Me.tpAccessories)
        Me.tcFilters.Location = New System.Drawing.Point(12, 12)
        Me.tcFilters.Name = "tcFilters"
        Me.tcFilters.SelectedIndex = 0
        Me.tcFilters.Size = New System.Drawing.Size(840, 173)
        Me.tcFilters.TabIndex = 2
        '
        'tpValveAssemblies
        '
        Me.tpValveAssemblies.Controls.Add(Me.cbxVoltage)
        Me.tpValveAssemblies.Controls.Add(Me.cbxActuatorType)
        Me.tpValveAssemblies.Controls.Add(Me.cbxControlSignal)
        Me.tpValveAssemblies.Controls.Add(Me.cbxNemaRating)
        Me.tpValveAssemblies.Controls.Add(Me.cbxBodyPattern)
        Me.tpValveAssemblies.Controls.Add(Me.cbxSize)
        Me.tpValveAssemblies.Controls.Add(Me.cbxValveFamily)
        Me.tpValveAssemblies.Controls.Add(Me.cbxMedium)
        Me.tpValveAssemblies.Controls.Add(Me.Label12)
        Me.tpValveAssemblies.Controls.Add(Me.Label13)
        Me.tpValveAssemblies.Controls.Add(Me.Label11)
        Me.tpValveAssemblies.Controls.Add(Me.Label10)
        Me.tpValveAssemblies.Controls.Add(Me.Label9)
        Me.tpValveAssemblies.Controls.Add(Me.Label6)
        Me.tpValveAssemblies.Controls.Add(Me.Label2)
        Me.tpValveAssemblies.Controls.Add(Me.cbxVaUseInExport)
        Me.tpValveAssemblies.Controls.Add(Me.Label1)
        Me.tpValveAssemblies.Location = New System.Drawing.Point(4, 22)
        Me.tpValveAssemblies.Name = "tpValveAssemblies"
        Me.tpValveAssemblies.Padding = New System.Windows.Forms.Padding(3)
        Me.tpValveAssemblies.Size = New System.Drawing.Size(832, 147)
        Me.tpValveAssemblies.TabIndex = 0
        Me.tpValveAssemblies.Text = "Valve Assemblies"
        Me.tpValveAssemblies.UseVisualStyleBackColor = True
        '
        'cbxVoltage
        '
        Me.cbxVoltage.FormattingEnabled = True
        Me.cbxVoltage.Items.AddRange(New Object() {"", "24 VAC/VDC", "24 VAC", "120 VAC", "24-230 VAC", "100-240VAC", "220 VAC", "230 VAC"})
        Me.cbxVoltage.Location = New System.Drawing.Point(376, 31)
        Me.cbxVoltage.Name = "cbxVoltage"
        Me.cbxVoltage.Size = New System.Drawing.Size(121, 21)
        Me.cbxVoltage.TabIndex = 23
        Me.cbxVoltage.Tag = "ActuatorPowerSourceFlags"
        '
        'cbxActuatorType
        '
        Me.cbxActuatorType.FormattingEnabled = True
        Me.cbxActuatorType.Items.AddRange(New Object() {"", "Spring Return", "Non Spring Return", "Electronic Fail Safe"})
        Me.cbxActuatorType.Location = New System.Drawing.Point(376, 58)
        Me.cbxActuatorType.Name = "cbxActuatorType"
        Me.cbxActuatorType.Size = New System.Drawing.Size(121, 21)
        Me.cbxActuatorType.TabIndex = 22
        Me.cbxActuatorType.Tag = "ActuatorDamperPreselect"
        '
        'cbxControlSignal
        '
        Me.cbxControlSignal.FormattingEnabled = True
        Me.cbxControlSignal.Items.AddRange(New Object() {"", "On/Off", "Floating", "Modulating"})
        Me.cbxControlSignal.Location = New System.Drawing.Point(376, 85)
        Me.cbxControlSignal.Name = "cbxControlSignal"
        Me.cbxControlSignal.Size = New System.Drawing.Size(121, 21)
        Me.cbxControlSignal.TabIndex = 21
        Me.cbxControlSignal.Tag = "ActuatorSignalRange"
        '
        'cbxNemaRating
        '
        Me.cbxNemaRating.FormattingEnabled = True
        Me.cbxNemaRating.Items.AddRange(New Object() {"", "Nema 1", "Nema 2", "Nema 4", "Nema 4X"})
        Me.cbxNemaRating.Location = New System.Drawing.Point(376, 112)
        Me.cbxNemaRating.Name = "cbxNemaRating"
        Me.cbxNemaRating.Size = New System.Drawing.Size(121, 21)
        Me.cbxNemaRating.TabIndex = 20
        Me.cbxNemaRating.Tag = "ActuatorNemaRating"
        '
        'cbxBodyPattern
        '
        Me.cbxBodyPattern.FormattingEnabled = True
        Me.cbxBodyPattern.Items.AddRange(New Object() {"", "2 way", "3 way Mixing", "3 way Diverting"})
        Me.cbxBodyPattern.Location = New System.Drawing.Point(109, 85)
        Me.cbxBodyPattern.Name = "cbxBodyPattern"
        Me.cbxBodyPattern.Size = New System.Drawing.Size(121, 21)
        Me.cbxBodyPattern.TabIndex = 19
        Me.cbxBodyPattern.Tag = "ValvePatternFlags"
        '
        'cbxSize
        '
        Me.cbxSize.FormattingEnabled = True
        Me.cbxSize.Items.AddRange(New Object() {"", "1/2""", "3/4""", "1""", "1-1/4""", "1-1/2""", "2""", "2-1/2""", "3""", "4""", "5""", "6""", "8""", "10""", "12""", "14""", "16""", "18""", "20""", "24""", "30"""})
        Me.cbxSize.Location = New System.Drawing.Point(109, 112)
        Me.cbxSize.Name = "cbxSize"
        Me.cbxSize.Size = New System.Drawing.Size(121, 21)
        Me.cbxSize.TabIndex = 18
        Me.cbxSize.Tag = "ValveBodySize"
        '
        'cbxValveFamily
        '
        Me.cbxValveFamily.FormattingEnabled = True
        Me.cbxValveFamily.Items.AddRange(New Object() {"", "PIV", "CCV", "HTCCV", "Ball", "VB", "Zone", "Globe", "Butterfly"})
        Me.cbxValveFamily.Location = New System.Drawing.Point(109, 58)
        Me.cbxValveFamily.Name = "cbxValveFamily"
        Me.cbxValveFamily.Size = New System.Drawing.Size(121, 21)
        Me.cbxValveFamily.TabIndex = 17
        Me.cbxValveFamily.Tag = "ValveBodyStyle"
        '
        'cbxMedium
        '
        Me.cbxMedium.FormattingEnabled = True
        Me.cbxMedium.Items.AddRange(New Object() {"", "Water", "Steam"})
        Me.cbxMedium.Location = New System.Drawing.Point(109, 31)
        Me.cbxMedium.Name = "cbxMedium"
        Me.cbxMedium.Size = New System.Drawing.Size(121, 21)
        Me.cbxMedium.TabIndex = 16
        Me.cbxMedium.Tag = "ValveMediumLiquid;ValveMediumSteam"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(298, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Nema Rating:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(295, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Control Signal:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(293, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Actuator Type:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(324, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Voltage:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(73, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Size:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Body Pattern:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Valve Family:"
        '
        'cbxVaUseInExport
        '
        Me.cbxVaUseInExport.AutoSize = True
        Me.cbxVaUseInExport.Location = New System.Drawing.Point(109, 8)
        Me.cbxVaUseInExport.Name = "cbxVaUseInExport"
        Me.cbxVaUseInExport.Size = New System.Drawing.Size(89, 17)
        Me.cbxVaUseInExport.TabIndex = 2
        Me.cbxVaUseInExport.Text = "Use in Export"
        Me.cbxVaUseInExport.UseVisualStyleBackColor = True
        '
        'tpDamperActuators
        '
        Me.tpDamperActuators.Controls.Add(Me.cbxDamperNemaRating)
        Me.tpDamperActuators.Controls.Add(Me.cbxDamperActuatorType)
        Me.tpDamperActuators.Controls.Add(Me.cbxTorque)
        Me.tpDamperActuators.Controls.Add(Me.cbxDamperVoltage)
        Me.tpDamperActuators.Controls.Add(Me.cbxDamperControlSignal)
        Me.tpDamperActuators.Controls.Add(Me.Label7)
        Me.tpDamperActuators.Controls.Add(Me.Label8)
        Me.tpDamperActuators.Controls.Add(Me.Label5)
        Me.tpDamperActuators.Controls.Add(Me.Label3)
        Me.tpDamperActuators.Controls.Add(Me.cbxDaUseInExport)
        Me.tpDamperActuators.Controls.Add(Me.Label4)
        Me.tpDamperActuators.Location = New System.Drawing.Point(4, 22)
        Me.tpDamperActuators.Name = "tpDamperActuators"
        Me.tpDamperActuators.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDamperActuators.Size = New System.Drawing.Size(832, 147)
        Me.tpDamperActuators.TabIndex = 1
        Me.tpDamperActuators.Text = "Damper Actuators"
        Me.tpDamperActuators.UseVisualStyleBackColor = True
        '
        'cbxDamperNemaRating
        '
        Me.cbxDamperNemaRating.FormattingEnabled = True
        Me.cbxDamperNemaRating.Items.AddRange(New Object() {"", "Nema 1", "Nema 2", "Nema 4", "Nema 4X"})
        Me.cbxDamperNemaRating.Location = New System.Drawing.Point(376, 58)
        Me.cbxDamperNemaRating.Name = "cbxDamperNemaRating"
        Me.cbxDamperNemaRating.Size = New System.Drawing.Size(121, 21)
        Me.cbxDamperNemaRating.TabIndex = 24
        Me.cbxDamperNemaRating.Tag = "ActuatorNemaRating"
        '
        'cbxDamperActuatorType
        '
        Me.cbxDamperActuatorType.FormattingEnabled = True
        Me.cbxDamperActuatorType.Items.AddRange(New Object() {"", "Electronic Fail Safe", "Spring Return", "Non Spring Return", "Linear", "Fire & Smoke"})
        Me.cbxDamperActuatorType.Location = New System.Drawing.Point(109, 31)
        Me.cbxDamperActuatorType.Name = "cbxDamperActuatorType"
        Me.cbxDamperActuatorType.Size = New System.Drawing.Size(121, 21)
        Me.cbxDamperActuatorType.TabIndex = 23
        Me.cbxDamperActuatorType.Tag = "ActuatorDamperPreselect"
        '
        'cbxTorque
        '
        Me.cbxTorque.FormattingEnabled = True
        Me.cbxTorque.Items.AddRange(New Object() {"", "18", "27", "35", "45", "54", "70", "90", "133", "140", "160", "180", "270", "320", "360"})
        Me.cbxTorque.Location = New System.Drawing.Point(109, 58)
        Me.cbxTorque.Name = "cbxTorque"
        Me.cbxTorque.Size = New System.Drawing.Size(121, 21)
        Me.cbxTorque.TabIndex = 22
        Me.cbxTorque.Tag = "ActuatorTorque"
        '
        'cbxDamperVoltage
        '
        Me.cbxDamperVoltage.FormattingEnabled = True
        Me.cbxDamperVoltage.Items.AddRange(New Object() {"", "24 VAC/VDC", "24VAC", "120 VAC", "24-230 VAC", "100-240VAC", "220 VAC"})
        Me.cbxDamperVoltage.Location = New System.Drawing.Point(109, 85)
        Me.cbxDamperVoltage.Name = "cbxDamperVoltage"
        Me.cbxDamperVoltage.Size = New System.Drawing.Size(121, 21)
        Me.cbxDamperVoltage.TabIndex = 21
        Me.cbxDamperVoltage.Tag = "ActuatorPowerSourceFlags"
        '
        'cbxDamperControlSignal
        '
        Me.cbxDamperControlSignal.FormattingEnabled = True
        Me.cbxDamperControlSignal.Items.AddRange(New Object() {"", "On/Off", "Floating", "Modulating"})
        Me.cbxDamperControlSignal.Location = New System.Drawing.Point(376, 31)
        Me.cbxDamperControlSignal.Name = "cbxDamperControlSignal"
        Me.cbxDamperControlSignal.Size = New System.Drawing.Size(121, 21)
        Me.cbxDamperControlSignal.TabIndex = 20
        Me.cbxDamperControlSignal.Tag = "ActuatorSignalRange"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(298, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Nema Rating:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(295, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Control Signal:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(57, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Voltage:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(59, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Torque:"
        '
        'cbxDaUseInExport
        '
        Me.cbxDaUseInExport.AutoSize = True
        Me.cbxDaUseInExport.Location = New System.Drawing.Point(109, 8)
        Me.cbxDaUseInExport.Name = "cbxDaUseInExport"
        Me.cbxDaUseInExport.Size = New System.Drawing.Size(89, 17)
        Me.cbxDaUseInExport.TabIndex = 7
        Me.cbxDaUseInExport.Text = "Use in Export"
        Me.cbxDaUseInExport.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Actuator Type:"
        '
        'tpValveRetrofit
        '
        Me.tpValveRetrofit.Controls.Add(Me.cbxValveType)
        Me.tpValveRetrofit.Controls.Add(Me.cbxManufacturer)
        Me.tpValveRetrofit.Controls.Add(Me.cbxValvePattern)
        Me.tpValveRetrofit.Controls.Add(Me.cbxValveSize)
        Me.tpValveRetrofit.Controls.Add(Me.Label22)
        Me.tpValveRetrofit.Controls.Add(Me.Label23)
        Me.tpValveRetrofit.Controls.Add(Me.Label24)
        Me.tpValveRetrofit.Controls.Add(Me.Label25)
        Me.tpValveRetrofit.Controls.Add(Me.cbxVrUseInExport)
        Me.tpValveRetrofit.Location = New System.Drawing.Point(4, 22)
        Me.tpValveRetrofit.Name = "tpValveRetrofit"
        Me.tpValveRetrofit.Padding = New System.Windows.Forms.Padding(3)
        Me.tpValveRetrofit.Size = New System.Drawing.Size(832, 147)
        Me.tpValveRetrofit.TabIndex = 2
        Me.tpValveRetrofit.Text = "Valve Retrofit"
        Me.tpValveRetrofit.UseVisualStyleBackColor = True
        '
        'cbxValveType
        '
        Me.cbxValveType.FormattingEnabled = True
        Me.cbxValveType.Items.AddRange(New Object() {"Butterfly", "Globe"})
        Me.cbxValveType.Location = New System.Drawing.Point(109, 31)
        Me.cbxValveType.Name = "cbxValveType"
        Me.cbxValveType.Size = New System.Drawing.Size(121, 21)
        Me.cbxValveType.TabIndex = 40
        Me.cbxValveType.Tag = "ValveType"
        '
        'cbxManufacturer
        '
        Me.cbxManufacturer.FormattingEnabled = True
        Me.cbxManufacturer.Items.AddRange(New Object() {"Apollo", "Barber Colman", "Bray", "Centerline", "Chemtrol", "Dezurik", "Flowseal", "FNW", "Hammond", "Invensys", "Johnson Controls", "Keystone", "Landis", "Milwaukee", "Mueller", "Nibco", "PDC", "Quartermaster", "Victaulic", "Watts", "Challenger", "Gruvlok", "Metraflex", "Dalvirix", "Jamesbury", "Jenkins", "Powers", "Siebe", "Siemens", "Honeywell", "Warren Controls", "Robertshaw"})
        Me.cbxManufacturer.Location = New System.Drawing.Point(109, 58)
        Me.cbxManufacturer.Name = "cbxManufacturer"
        Me.cbxManufacturer.Size = New System.Drawing.Size(121, 21)
        Me.cbxManufacturer.TabIndex = 39
        Me.cbxManufacturer.Tag = "ValveCompany"
        '
        'cbxValvePattern
        '
        Me.cbxValvePattern.FormattingEnabled = True
        Me.cbxValvePattern.Items.AddRange(New Object() {"", "2 way", "3 way"})
        Me.cbxValvePattern.Location = New System.Drawing.Point(376, 31)
        Me.cbxValvePattern.Name = "cbxValvePattern"
        Me.cbxValvePattern.Size = New System.Drawing.Size(121, 21)
        Me.cbxValvePattern.TabIndex = 38
        Me.cbxValvePattern.Tag = "ValveConfiguration"
        '
        'cbxValveSize
        '
        Me.cbxValveSize.FormattingEnabled = True
        Me.cbxValveSize.Items.AddRange(New Object() {"1/2""", "3/4""", "1""", "1-1/4""", "1-1/2""", "2""", "2-1/2""", "3""", "4""", "5""", "6""", "8""", "10""", "12""", "14""", "16""", "18""", "20""", "24""", "30"""})
        Me.cbxValveSize.Location = New System.Drawing.Point(376, 58)
        Me.cbxValveSize.Name = "cbxValveSize"
        Me.cbxValveSize.Size = New System.Drawing.Size(121, 21)
        Me.cbxValveSize.TabIndex = 37
        Me.cbxValveSize.Tag = "ValveBodySize"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(310, 61)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 13)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Valve Size:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(296, 34)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(74, 13)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "Valve Pattern:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(30, 61)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(73, 13)
        Me.Label24.TabIndex = 26
        Me.Label24.Text = "Manufacturer:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(39, 34)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 13)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "Valve Type:"
        '
        'cbxVrUseInExport
        '
        Me.cbxVrUseInExport.AutoSize = True
        Me.cbxVrUseInExport.Location = New System.Drawing.Point(109, 8)
        Me.cbxVrUseInExport.Name = "cbxVrUseInExport"
        Me.cbxVrUseInExport.Size = New System.Drawing.Size(89, 17)
        Me.cbxVrUseInExport.TabIndex = 8
        Me.cbxVrUseInExport.Text = "Use in Export"
        Me.cbxVrUseInExport.UseVisualStyleBackColor = True
        '
        'tpDamperRetrofit
        '
        Me.tpDamperRetrofit.Controls.Add(Me.cbxDamperManufacturer)
        Me.tpDamperRetrofit.Controls.Add(Me.Label18)
        Me.tpDamperRetrofit.Controls.Add(Me.cbxDrUseInExport)
        Me.tpDamperRetrofit.Location = New System.Drawing.Point(4, 22)
        Me.tpDamperRetrofit.Name = "tpDamperRetrofit"
        Me.tpDamperRetrofit.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDamperRetrofit.Size = New System.Drawing.Size(832, 147)
        Me.tpDamperRetrofit.TabIndex = 3
        Me.tpDamperRetrofit.Text = "Damper Retrofit"
        Me.tpDamperRetrofit.UseVisualStyleBackColor = True
        '
        'cbxDamperManufacturer
        '
        Me.cbxDamperManufacturer.FormattingEnabled = True
        Me.cbxDamperManufacturer.Items.AddRange(New Object() {"Barber Colman", "Dalvirix", "Elodrive", "Gruner", "Honeywell", "Invensys", "Johnson Controls", "MultiProducts", "Neptronics", "Ruskin", "Siebe", "Siemens", "Staefa", "TAC"})
        Me.cbxDamperManufacturer.Location = New System.Drawing.Point(109, 31)
        Me.cbxDamperManufacturer.Name = "cbxDamperManufacturer"
        Me.cbxDamperManufacturer.Size = New System.Drawing.Size(121, 21)
        Me.cbxDamperManufacturer.TabIndex = 42
        Me.cbxDamperManufacturer.Tag = "Manufacture"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(30, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 13)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Manufacturer:"
        '
        'cbxDrUseInExport
        '
        Me.cbxDrUseInExport.AutoSize = True
        Me.cbxDrUseInExport.Location = New System.Drawing.Point(109, 8)
        Me.cbxDrUseInExport.Name = "cbxDrUseInExport"
        Me.cbxDrUseInExport.Size = New System.Drawing.Size(89, 17)
        Me.cbxDrUseInExport.TabIndex = 8
        Me.cbxDrUseInExport.Text = "Use in Export"
        Me.cbxDrUseInExport.UseVisualStyleBackColor = True
        '
        'tpPipingPackage
        '
        Me.tpPipingPackage.Controls.Add(Me.cbxExtensions)
        Me.tpPipingPackage.Controls.Add(Me.cbxPipingSize)
        Me.tpPipingPackage.Controls.Add(Me.cbxPtPorts)
        Me.tpPipingPackage.Controls.Add(Me.cbxComponentType)
        Me.tpPipingPackage.Controls.Add(Me.Label14)
        Me.tpPipingPackage.Controls.Add(Me.Label19)
        Me.tpPipingPackage.Controls.Add(Me.Label20)
        Me.tpPipingPackage.Controls.Add(Me.Label21)
        Me.tpPipingPackage.Controls.Add(Me.cbxPpUseInExport)
        Me.tpPipingPackage.Location = New System.Drawing.Point(4, 22)
        Me.tpPipingPackage.Name = "tpPipingPackage"
        Me.tpPipingPackage.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPipingPackage.Size = New System.Drawing.Size(832, 147)
        Me.tpPipingPackage.TabIndex = 4
        Me.tpPipingPackage.Text = "Piping Package"
        Me.tpPipingPackage.UseVisualStyleBackColor = True
        '
        'cbxExtensions
        '
        Me.cbxExtensions.FormattingEnabled = True
        Me.cbxExtensions.Items.AddRange(New Object() {"Yes", "No"})
        Me.cbxExtensions.Location = New System.Drawing.Point(376, 31)
        Me.cbxExtensions.Name = "cbxExtensions"
        Me.cbxExtensions.Size = New System.Drawing.Size(121, 21)
        Me.cbxExtensions.TabIndex = 47
        Me.cbxExtensions.Tag = "Extension"
        '
        'cbxPipingSize
        '
        Me.cbxPipingSize.FormattingEnabled = True
        Me.cbxPipingSize.Items.AddRange(New Object() {"1/2""", "3/4""", "1""", "1-1/4""", "1-1/2""", "2""", "2-1/2"""})
        Me.cbxPipingSize.Location = New System.Drawing.Point(376, 58)
        Me.cbxPipingSize.Name = "cbxPipingSize"
        Me.cbxPipingSize.Size = New System.Drawing.Size(121, 21)
        Me.cbxPipingSize.TabIndex = 46
        Me.cbxPipingSize.Tag = "BodySize"
        '
        'cbxPtPorts
        '
        Me.cbxPtPorts.FormattingEnabled = True
        Me.cbxPtPorts.Items.AddRange(New Object() {"Yes", "No"})
        Me.cbxPtPorts.Location = New System.Drawing.Point(109, 58)
        Me.cbxPtPorts.Name = "cbxPtPorts"
        Me.cbxPtPorts.Size = New System.Drawing.Size(121, 21)
        Me.cbxPtPorts.TabIndex = 45
        Me.cbxPtPorts.Tag = "PtPort"
        '
        'cbxComponentType
        '
        Me.cbxComponentType.FormattingEnabled = True
        Me.cbxComponentType.Items.AddRange(New Object() {"Union", "Manual Balance Valve", "Strainer", "Isolation Valve", "Hose"})
        Me.cbxComponentType.Location = New System.Drawing.Point(109, 31)
        Me.cbxComponentType.Name = "cbxComponentType"
        Me.cbxComponentType.Size = New System.Drawing.Size(121, 21)
        Me.cbxComponentType.TabIndex = 44
        Me.cbxComponentType.Tag = "PartType"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(313, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Body Size:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(309, 34)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 13)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "Extensions:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(47, 61)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 13)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "P/T Ports:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 34)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(91, 13)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Component Type:"
        '
        'cbxPpUseInExport
        '
        Me.cbxPpUseInExport.AutoSize = True
        Me.cbxPpUseInExport.Location = New System.Drawing.Point(109, 8)
        Me.cbxPpUseInExport.Name = "cbxPpUseInExport"
        Me.cbxPpUseInExport.Size = New System.Drawing.Size(89, 17)
        Me.cbxPpUseInExport.TabIndex = 8
        Me.cbxPpUseInExport.Text = "Use in Export"
        Me.cbxPpUseInExport.UseVisualStyleBackColor = True
        '
        'tpAccessories
        '
        Me.tpAccessories.Controls.Add(Me.cbxActuatorFamily)
        Me.tpAccessories.Controls.Add(Me.Label17)
        Me.tpAccessories.Controls.Add(Me.cbxType)
        Me.tpAccessories.Controls.Add(Me.cbxValveAccessoryFamily)
        Me.tpAccessories.Controls.Add(Me.Label15)
        Me.tpAccessories.Controls.Add(Me.Label16)
        Me.tpAccessories.Controls.Add(Me.cbxAccUseInExport)
        Me.tpAccessories.Location = New System.Drawing.Point(4, 22)
        Me.tpAccessories.Name = "tpAccessories"
        Me.tpAccessories.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAccessories.Size = New System.Drawing.Size(832, 147)
        Me.tpAccessories.TabIndex = 5
        Me.tpAccessories.Text = "Accessories"
        Me.tpAccessories.UseVisualStyleBackColor = True
        '
        'cbxActuatorFamily
        '
        Me.cbxActuatorFamily.FormattingEnabled = True
        Me.cbxActuatorFamily.Location = New System.Drawing.Point(376, 58)
        Me.cbxActuatorFamily.Name = "cbxActuatorFamily"
        Me.cbxActuatorFamily.Size = New System.Drawing.Size(121, 21)
        Me.cbxActuatorFamily.TabIndex = 49
        Me.cbxActuatorFamily.Tag = "ActuatorProductLine"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(257, 61)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(113, 13)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Actuator Product Line:"
        '
        'cbxType
        '
        Me.cbxType.FormattingEnabled = True
        Me.cbxType.Items.AddRange(New Object() {"", "Valve", "Damper"})
        Me.cbxType.Location = New System.Drawing.Point(109, 31)
        Me.cbxType.Name = "cbxType"
        Me.cbxType.Size = New System.Drawing.Size(121, 21)
        Me.cbxType.TabIndex = 47
        Me.cbxType.Tag = ";"
        '
        'cbxValveAccessoryFamily
        '
        Me.cbxValveAccessoryFamily.FormattingEnabled = True
        Me.cbxValveAccessoryFamily.Location = New System.Drawing.Point(376, 31)
        Me.cbxValveAccessoryFamily.Name = "cbxValveAccessoryFamily"
        Me.cbxValveAccessoryFamily.Size = New System.Drawing.Size(121, 21)
        Me.cbxValveAccessoryFamily.TabIndex = 46
        Me.cbxValveAccessoryFamily.Tag = "ValveBodyStyle"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(280, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Valve Body Style:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(69, 34)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Type:"
        '
        'cbxAccUseInExport
        '
        Me.cbxAccUseInExport.AutoSize = True
        Me.cbxAccUseInExport.Location = New System.Drawing.Point(109, 8)
        Me.cbxAccUseInExport.Name = "cbxAccUseInExport"
        Me.cbxAccUseInExport.Size = New System.Drawing.Size(89, 17)
        Me.cbxAccUseInExport.TabIndex = 9
        Me.cbxAccUseInExport.Text = "Use in Export"
        Me.cbxAccUseInExport.UseVisualStyleBackColor = True
        '
        'txtRowCount
        '
        Me.txtRowCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRowCount.Location = New System.Drawing.Point(224, 535)
        Me.txtRowCount.Name = "txtRowCount"
        Me.txtRowCount.ReadOnly = True
        Me.txtRowCount.Size = New System.Drawing.Size(146, 20)
        Me.txtRowCount.TabIndex = 10
        Me.txtRowCount.Text = "Records Found = 0"
        '
        'frmExportBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 572)
        Me.Controls.Add(Me.txtRowCount)
        Me.Controls.Add(Me.tcFilters)
        Me.Controls.Add(Me.dgvFilteredParts)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnConfigure)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(600, 450)
        Me.Name = "frmExportBuilder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Builder"
        CType(Me.dgvFilteredParts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcFilters.ResumeLayout(False)
        Me.tpValveAssemblies.ResumeLayout(False)
        Me.tpValveAssemblies.PerformLayout()
        Me.tpDamperActuators.ResumeLayout(False)
        Me.tpDamperActuators.PerformLayout()
        Me.tpValveRetrofit.ResumeLayout(False)
        Me.tpValveRetrofit.PerformLayout()
        Me.tpDamperRetrofit.ResumeLayout(False)
        Me.tpDamperRetrofit.PerformLayout()
        Me.tpPipingPackage.ResumeLayout(False)
        Me.tpPipingPackage.PerformLayout()
        Me.tpAccessories.ResumeLayout(False)
        Me.tpAccessories.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnConfigure As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents dgvFilteredParts As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tcFilters As System.Windows.Forms.TabControl
    Friend WithEvents tpValveAssemblies As System.Windows.Forms.TabPage
    Friend WithEvents tpDamperActuators As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxVaUseInExport As System.Windows.Forms.CheckBox
    Friend WithEvents tpValveRetrofit As System.Windows.Forms.TabPage
    Friend WithEvents tpDamperRetrofit As System.Windows.Forms.TabPage
    Friend WithEvents tpPipingPackage As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxDaUseInExport As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbxVrUseInExport As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbxDrUseInExport As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cbxPpUseInExport As System.Windows.Forms.CheckBox
    Friend WithEvents tpAccessories As System.Windows.Forms.TabPage
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cbxAccUseInExport As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbxVoltage As System.Windows.Forms.ComboBox
    Friend WithEvents cbxActuatorType As System.Windows.Forms.ComboBox
    Friend WithEvents cbxControlSignal As System.Windows.Forms.ComboBox
    Friend WithEvents cbxNemaRating As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBodyPattern As System.Windows.Forms.ComboBox
    Friend WithEvents cbxSize As System.Windows.Forms.ComboBox
    Friend WithEvents cbxValveFamily As System.Windows.Forms.ComboBox
    Friend WithEvents cbxMedium As System.Windows.Forms.ComboBox
    Friend WithEvents cbxDamperNemaRating As System.Windows.Forms.ComboBox
    Friend WithEvents cbxDamperActuatorType As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTorque As System.Windows.Forms.ComboBox
    Friend WithEvents cbxDamperVoltage As System.Windows.Forms.ComboBox
    Friend WithEvents cbxDamperControlSignal As System.Windows.Forms.ComboBox
    Friend WithEvents cbxValveType As System.Windows.Forms.ComboBox
    Friend WithEvents cbxManufacturer As System.Windows.Forms.ComboBox
    Friend WithEvents cbxValvePattern As System.Windows.Forms.ComboBox
    Friend WithEvents cbxValveSize As System.Windows.Forms.ComboBox
    Friend WithEvents cbxExtensions As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPipingSize As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPtPorts As System.Windows.Forms.ComboBox
    Friend WithEvents cbxComponentType As System.Windows.Forms.ComboBox
    Friend WithEvents cbxType As System.Windows.Forms.ComboBox
    Friend WithEvents cbxValveAccessoryFamily As System.Windows.Forms.ComboBox
    Friend WithEvents cbxDamperManufacturer As System.Windows.Forms.ComboBox
    Friend WithEvents cbxActuatorFamily As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtRowCount As System.Windows.Forms.TextBox
End Class
