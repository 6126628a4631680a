<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class uctDamperActuatorPartSelection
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uctDamperActuatorPartSelection))
        Me.grpDamperActuatorTypes = New System.Windows.Forms.GroupBox()
        Me.grpDamperApplicationParameters = New System.Windows.Forms.GroupBox()
        Me.chkJackshaft = New System.Windows.Forms.CheckBox()
        Me.lblCalculatedRequiredTorque = New System.Windows.Forms.Label()
        Me.lblAirFlowCFM = New System.Windows.Forms.Label()
        Me.lblDamperBladeType = New System.Windows.Forms.Label()
        Me.lblCrankArmLength = New System.Windows.Forms.Label()
        Me.lblDamperArea = New System.Windows.Forms.Label()
        Me.lblDamperDiameter = New System.Windows.Forms.Label()
        Me.lblDamperWidth = New System.Windows.Forms.Label()
        Me.lblDamperType = New System.Windows.Forms.Label()
        Me.lblRequiredForceUnits = New System.Windows.Forms.Label()
        Me.txtRequiredForce = New System.Windows.Forms.TextBox()
        Me.lblRequiredForce = New System.Windows.Forms.Label()
        Me.lblCrankArmLengthUnits = New System.Windows.Forms.Label()
        Me.txtCrankArmLength = New System.Windows.Forms.TextBox()
        Me.txtDamperDisclaimer = New System.Windows.Forms.TextBox()
        Me.lnkDamperTorque = New System.Windows.Forms.LinkLabel()
        Me.lnkDamperRecommendations = New System.Windows.Forms.LinkLabel()
        Me.lnkDamperFormulas = New System.Windows.Forms.LinkLabel()
        Me.radFpmLevel2 = New System.Windows.Forms.RadioButton()
        Me.radFpmLevel1 = New System.Windows.Forms.RadioButton()
        Me.radFpmLevel0 = New System.Windows.Forms.RadioButton()
        Me.lblCalculatedAreaUnit = New System.Windows.Forms.Label()
        Me.txtCalculatedArea = New System.Windows.Forms.TextBox()
        Me.lblAirFlowFPMUnits = New System.Windows.Forms.Label()
        Me.txtAirFlowFPM = New System.Windows.Forms.TextBox()
        Me.lblAirflowOr = New System.Windows.Forms.Label()
        Me.lblTorqueUnits = New System.Windows.Forms.Label()
        Me.txtCalculatedRequiredTorque = New System.Windows.Forms.TextBox()
        Me.lblAirFlowCFMUnits = New System.Windows.Forms.Label()
        Me.lblmanufacturerstorqueRatingUnits = New System.Windows.Forms.Label()
        Me.txtManufacturersTorqueRating = New System.Windows.Forms.TextBox()
        Me.txtAirFlowCFM = New System.Windows.Forms.TextBox()
        Me.cbxDamperBladeType = New System.Windows.Forms.ComboBox()
        Me.lblDamperDiameterUnits = New System.Windows.Forms.Label()
        Me.txtDamperDiameter = New System.Windows.Forms.TextBox()
        Me.lblDamperHeightUnits = New System.Windows.Forms.Label()
        Me.lblDamperWidthUnits = New System.Windows.Forms.Label()
        Me.txtDamperWidth = New System.Windows.Forms.TextBox()
        Me.txtDamperHeight = New System.Windows.Forms.TextBox()
        Me.lblDamperHeight = New System.Windows.Forms.Label()
        Me.cbxDamperType = New System.Windows.Forms.ComboBox()
        Me.grpDamperActuatorSelection = New System.Windows.Forms.GroupBox()
        Me.pnlRecommendedColor = New System.Windows.Forms.Panel()
        Me.lblDamperRecommendedKey = New System.Windows.Forms.Label()
        Me.cbxRunTime = New System.Windows.Forms.ComboBox()
        Me.lblDamperRunTime = New System.Windows.Forms.Label()
        Me.btnDamperAddToSchedule = New System.Windows.Forms.Button()
        Me.btnDamperUpdateSchedule = New System.Windows.Forms.Button()
        Me.cbxStrokeLength = New System.Windows.Forms.ComboBox()
        Me.lblDamperStrokeLength = New System.Windows.Forms.Label()
        Me.cbxNEMARating = New System.Windows.Forms.ComboBox()
        Me.lblDamperNEMARating = New System.Windows.Forms.Label()
        Me.dgvActuators = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgcDamperModelNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDamperTorqueForce = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDamperRunTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDamperType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDamperRotationStroke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDamperVoltage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDamperControlSignal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDamperEnclRating = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDamperAuxSwitches = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDamperDatasheet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDamperQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbxConnection = New System.Windows.Forms.ComboBox()
        Me.lblDamperConnection = New System.Windows.Forms.Label()
        Me.cbxNominalVoltage = New System.Windows.Forms.ComboBox()
        Me.lblDamperNominalVoltage = New System.Windows.Forms.Label()
        Me.cbxActuatorAuxiliarySwitch = New System.Windows.Forms.ComboBox()
        Me.lblDamperAuxillarySwitch = New System.Windows.Forms.Label()
        Me.cbxControlSignal = New System.Windows.Forms.ComboBox()
        Me.lblDamperControlSignal = New System.Windows.Forms.Label()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.grpDamperApplicationParameters.SuspendLayout()
        Me.grpDamperActuatorSelection.SuspendLayout()
        CType(Me.dgvActuators, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpDamperActuatorTypes
        '
        Me.grpDamperActuatorTypes.Location = New System.Drawing.Point(3, 0)
        Me.grpDamperActuatorTypes.Name = "grpDamperActuatorTypes"
        Me.grpDamperActuatorTypes.Size = New System.Drawing.Size(857, 67)
        Me.grpDamperActuatorTypes.TabIndex = 40
        Me.grpDamperActuatorTypes.TabStop = False
        Me.grpDamperActuatorTypes.Text = "Preselection for Actuator Sizing"
        '
        'grpDamperApplicationParameters
        '
        Me.grpDamperApplicationParameters.Controls.Add(Me.chkJackshaft)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblCalculatedRequiredTorque)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblAirFlowCFM)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblDamperBladeType)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblCrankArmLength)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblDamperArea)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblDamperDiameter)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblDamperWidth)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblDamperType)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblRequiredForceUnits)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtRequiredForce)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblRequiredForce)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblCrankArmLengthUnits)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtCrankArmLength)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtDamperDisclaimer)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lnkDamperTorque)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lnkDamperRecommendations)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lnkDamperFormulas)
        Me.grpDamperApplicationParameters.Controls.Add(Me.radFpmLevel2)
        Me.grpDamperApplicationParameters.Controls.Add(Me.radFpmLevel1)
        Me.grpDamperApplicationParameters.Controls.Add(Me.radFpmLevel0)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblCalculatedAreaUnit)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtCalculatedArea)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblAirFlowFPMUnits)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtAirFlowFPM)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblAirflowOr)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblTorqueUnits)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtCalculatedRequiredTorque)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblAirFlowCFMUnits)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblmanufacturerstorqueRatingUnits)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtManufacturersTorqueRating)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtAirFlowCFM)
        Me.grpDamperApplicationParameters.Controls.Add(Me.cbxDamperBladeType)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblDamperDiameterUnits)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtDamperDiameter)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblDamperHeightUnits)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblDamperWidthUnits)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtDamperWidth)
        Me.grpDamperApplicationParameters.Controls.Add(Me.txtDamperHeight)
        Me.grpDamperApplicationParameters.Controls.Add(Me.lblDamperHeight)
        Me.grpDamperApplicationParameters.Controls.Add(Me.cbxDamperType)
        Me.grpDamperApplicationParameters.Location = New System.Drawing.Point(3, 73)
        Me.grpDamperApplicationParameters.Name = "grpDamperApplicationParameters"
        Me.grpDamperApplicationParameters.Size = New System.Drawing.Size(1000, 151)
        Me.grpDamperApplicationParameters.TabIndex = 1
        Me.grpDamperApplicationParameters.TabStop = False
        Me.grpDamperApplicationParameters.Text = "Application Parameters"
        '
        'chkJackshaft
        '
        Me.chkJackshaft.AutoSize = True
        Me.chkJackshaft.Location = New System.Drawing.Point(132, 117)
        Me.chkJackshaft.Name = "chkJackshaft"
        Me.chkJackshaft.Size = New System.Drawing.Size(159, 17)
        Me.chkJackshaft.TabIndex = 38
        Me.chkJackshaft.Text = "Jackshaft Linkage Required"
        Me.chkJackshaft.UseVisualStyleBackColor = True
        '
        'lblCalculatedRequiredTorque
        '
        Me.lblCalculatedRequiredTorque.Location = New System.Drawing.Point(478, 120)
        Me.lblCalculatedRequiredTorque.Name = "lblCalculatedRequiredTorque"
        Me.lblCalculatedRequiredTorque.Size = New System.Drawing.Size(152, 13)
        Me.lblCalculatedRequiredTorque.TabIndex = 30
        Me.lblCalculatedRequiredTorque.Text = "Required torque:"
        Me.lblCalculatedRequiredTorque.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAirFlowCFM
        '
        Me.lblAirFlowCFM.Location = New System.Drawing.Point(478, 98)
        Me.lblAirFlowCFM.Name = "lblAirFlowCFM"
        Me.lblAirFlowCFM.Size = New System.Drawing.Size(149, 13)
        Me.lblAirFlowCFM.TabIndex = 26
        Me.lblAirFlowCFM.Text = "Air flow:"
        Me.lblAirFlowCFM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDamperBladeType
        '
        Me.lblDamperBladeType.Location = New System.Drawing.Point(506, 71)
        Me.lblDamperBladeType.Name = "lblDamperBladeType"
        Me.lblDamperBladeType.Size = New System.Drawing.Size(121, 13)
        Me.lblDamperBladeType.TabIndex = 24
        Me.lblDamperBladeType.Text = "Damper blade type:"
        Me.lblDamperBladeType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCrankArmLength
        '
        Me.lblCrankArmLength.Location = New System.Drawing.Point(25, 118)
        Me.lblCrankArmLength.Name = "lblCrankArmLength"
        Me.lblCrankArmLength.Size = New System.Drawing.Size(101, 13)
        Me.lblCrankArmLength.TabIndex = 33
        Me.lblCrankArmLength.Text = "Crank arm length:"
        Me.lblCrankArmLength.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCrankArmLength.Visible = False
        '
        'lblDamperArea
        '
        Me.lblDamperArea.Location = New System.Drawing.Point(25, 94)
        Me.lblDamperArea.Name = "lblDamperArea"
        Me.lblDamperArea.Size = New System.Drawing.Size(101, 13)
        Me.lblDamperArea.TabIndex = 19
        Me.lblDamperArea.Text = "Area:"
        Me.lblDamperArea.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDamperDiameter
        '
        Me.lblDamperDiameter.Location = New System.Drawing.Point(16, 70)
        Me.lblDamperDiameter.Name = "lblDamperDiameter"
        Me.lblDamperDiameter.Size = New System.Drawing.Size(110, 13)
        Me.lblDamperDiameter.TabIndex = 17
        Me.lblDamperDiameter.Text = "Damper diameter:"
        Me.lblDamperDiameter.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDamperWidth
        '
        Me.lblDamperWidth.Location = New System.Drawing.Point(10, 48)
        Me.lblDamperWidth.Name = "lblDamperWidth"
        Me.lblDamperWidth.Size = New System.Drawing.Size(116, 13)
        Me.lblDamperWidth.TabIndex = 16
        Me.lblDamperWidth.Text = "Damper width:"
        Me.lblDamperWidth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDamperType
        '
        Me.lblDamperType.Location = New System.Drawing.Point(47, 22)
        Me.lblDamperType.Name = "lblDamperType"
        Me.lblDamperType.Size = New System.Drawing.Size(79, 13)
        Me.lblDamperType.TabIndex = 15
        Me.lblDamperType.Text = "Damper type:"
        Me.lblDamperType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRequiredForceUnits
        '
        Me.lblRequiredForceUnits.AutoSize = True
        Me.lblRequiredForceUnits.Location = New System.Drawing.Point(934, 118)
        Me.lblRequiredForceUnits.Name = "lblRequiredForceUnits"
        Me.lblRequiredForceUnits.Size = New System.Drawing.Size(18, 13)
        Me.lblRequiredForceUnits.TabIndex = 37
        Me.lblRequiredForceUnits.Text = "lbf"
        Me.lblRequiredForceUnits.Visible = False
        '
        'txtRequiredForce
        '
        Me.txtRequiredForce.Location = New System.Drawing.Point(860, 115)
        Me.txtRequiredForce.Name = "txtRequiredForce"
        Me.txtRequiredForce.Size = New System.Drawing.Size(64, 20)
        Me.txtRequiredForce.TabIndex = 35
        Me.txtRequiredForce.TabStop = False
        Me.txtRequiredForce.Text = "0"
        Me.txtRequiredForce.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRequiredForce.Visible = False
        '
        'lblRequiredForce
        '
        Me.lblRequiredForce.Location = New System.Drawing.Point(743, 120)
        Me.lblRequiredForce.Name = "lblRequiredForce"
        Me.lblRequiredForce.Size = New System.Drawing.Size(111, 15)
        Me.lblRequiredForce.TabIndex = 36
        Me.lblRequiredForce.Text = "Required force:"
        Me.lblRequiredForce.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblRequiredForce.Visible = False
        '
        'lblCrankArmLengthUnits
        '
        Me.lblCrankArmLengthUnits.AutoSize = True
        Me.lblCrankArmLengthUnits.Location = New System.Drawing.Point(206, 118)
        Me.lblCrankArmLengthUnits.Name = "lblCrankArmLengthUnits"
        Me.lblCrankArmLengthUnits.Size = New System.Drawing.Size(15, 13)
        Me.lblCrankArmLengthUnits.TabIndex = 34
        Me.lblCrankArmLengthUnits.Text = "in"
        Me.lblCrankArmLengthUnits.Visible = False
        '
        'txtCrankArmLength
        '
        Me.txtCrankArmLength.Location = New System.Drawing.Point(132, 115)
        Me.txtCrankArmLength.Name = "txtCrankArmLength"
        Me.txtCrankArmLength.Size = New System.Drawing.Size(64, 20)
        Me.txtCrankArmLength.TabIndex = 32
        Me.txtCrankArmLength.TabStop = False
        Me.txtCrankArmLength.Text = "0"
        Me.txtCrankArmLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCrankArmLength.Visible = False
        '
        'txtDamperDisclaimer
        '
        Me.txtDamperDisclaimer.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtDamperDisclaimer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDamperDisclaimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDamperDisclaimer.Location = New System.Drawing.Point(495, 14)
        Me.txtDamperDisclaimer.Multiline = True
        Me.txtDamperDisclaimer.Name = "txtDamperDisclaimer"
        Me.txtDamperDisclaimer.Size = New System.Drawing.Size(335, 19)
        Me.txtDamperDisclaimer.TabIndex = 23
        Me.txtDamperDisclaimer.Text = "Note:The air flow in standard HVAC applications is typically below 1000 FPM."
        '
        'lnkDamperTorque
        '
        Me.lnkDamperTorque.AutoSize = True
        Me.lnkDamperTorque.Location = New System.Drawing.Point(820, 39)
        Me.lnkDamperTorque.Name = "lnkDamperTorque"
        Me.lnkDamperTorque.Size = New System.Drawing.Size(110, 13)
        Me.lnkDamperTorque.TabIndex = 14
        Me.lnkDamperTorque.TabStop = True
        Me.lnkDamperTorque.Text = "Torque loading charts"
        '
        'lnkDamperRecommendations
        '
        Me.lnkDamperRecommendations.AutoSize = True
        Me.lnkDamperRecommendations.Location = New System.Drawing.Point(274, 22)
        Me.lnkDamperRecommendations.Name = "lnkDamperRecommendations"
        Me.lnkDamperRecommendations.Size = New System.Drawing.Size(156, 13)
        Me.lnkDamperRecommendations.TabIndex = 12
        Me.lnkDamperRecommendations.TabStop = True
        Me.lnkDamperRecommendations.Text = "Typical value recommendations"
        '
        'lnkDamperFormulas
        '
        Me.lnkDamperFormulas.AutoSize = True
        Me.lnkDamperFormulas.Location = New System.Drawing.Point(235, 94)
        Me.lnkDamperFormulas.Name = "lnkDamperFormulas"
        Me.lnkDamperFormulas.Size = New System.Drawing.Size(115, 13)
        Me.lnkDamperFormulas.TabIndex = 13
        Me.lnkDamperFormulas.TabStop = True
        Me.lnkDamperFormulas.Text = "Damper sizing formulas"
        '
        'radFpmLevel2
        '
        Me.radFpmLevel2.AutoSize = True
        Me.radFpmLevel2.Location = New System.Drawing.Point(707, 39)
        Me.radFpmLevel2.Name = "radFpmLevel2"
        Me.radFpmLevel2.Size = New System.Drawing.Size(107, 17)
        Me.radFpmLevel2.TabIndex = 6
        Me.radFpmLevel2.TabStop = True
        Me.radFpmLevel2.Tag = ""
        Me.radFpmLevel2.Text = "2500 - 3500 FPM"
        Me.radFpmLevel2.UseVisualStyleBackColor = True
        '
        'radFpmLevel1
        '
        Me.radFpmLevel1.AutoSize = True
        Me.radFpmLevel1.Location = New System.Drawing.Point(586, 37)
        Me.radFpmLevel1.Name = "radFpmLevel1"
        Me.radFpmLevel1.Size = New System.Drawing.Size(107, 17)
        Me.radFpmLevel1.TabIndex = 5
        Me.radFpmLevel1.TabStop = True
        Me.radFpmLevel1.Tag = ""
        Me.radFpmLevel1.Text = "1000 - 2500 FPM"
        Me.radFpmLevel1.UseVisualStyleBackColor = True
        '
        'radFpmLevel0
        '
        Me.radFpmLevel0.AutoSize = True
        Me.radFpmLevel0.Checked = True
        Me.radFpmLevel0.Location = New System.Drawing.Point(495, 37)
        Me.radFpmLevel0.Name = "radFpmLevel0"
        Me.radFpmLevel0.Size = New System.Drawing.Size(83, 17)
        Me.radFpmLevel0.TabIndex = 4
        Me.radFpmLevel0.TabStop = True
        Me.radFpmLevel0.Tag = ""
        Me.radFpmLevel0.Text = "< 1000 FPM"
        Me.radFpmLevel0.UseVisualStyleBackColor = True
        '
        'lblCalculatedAreaUnit
        '
        Me.lblCalculatedAreaUnit.AutoSize = True
        Me.lblCalculatedAreaUnit.Location = New System.Drawing.Point(206, 94)
        Me.lblCalculatedAreaUnit.Name = "lblCalculatedAreaUnit"
        Me.lblCalculatedAreaUnit.Size = New System.Drawing.Size(19, 13)
        Me.lblCalculatedAreaUnit.TabIndex = 22
        Me.lblCalculatedAreaUnit.Text = "ft2"
        '
        'txtCalculatedArea
        '
        Me.txtCalculatedArea.Location = New System.Drawing.Point(132, 91)
        Me.txtCalculatedArea.Name = "txtCalculatedArea"
        Me.txtCalculatedArea.Size = New System.Drawing.Size(64, 20)
        Me.txtCalculatedArea.TabIndex = 3
        Me.txtCalculatedArea.TabStop = False
        Me.txtCalculatedArea.Text = "0"
        Me.txtCalculatedArea.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAirFlowFPMUnits
        '
        Me.lblAirFlowFPMUnits.AutoSize = True
        Me.lblAirFlowFPMUnits.Location = New System.Drawing.Point(848, 94)
        Me.lblAirFlowFPMUnits.Name = "lblAirFlowFPMUnits"
        Me.lblAirFlowFPMUnits.Size = New System.Drawing.Size(24, 13)
        Me.lblAirFlowFPMUnits.TabIndex = 29
        Me.lblAirFlowFPMUnits.Text = "fpm"
        '
        'txtAirFlowFPM
        '
        Me.txtAirFlowFPM.Location = New System.Drawing.Point(778, 89)
        Me.txtAirFlowFPM.Name = "txtAirFlowFPM"
        Me.txtAirFlowFPM.Size = New System.Drawing.Size(64, 20)
        Me.txtAirFlowFPM.TabIndex = 10
        Me.txtAirFlowFPM.Text = "0"
        Me.txtAirFlowFPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAirflowOr
        '
        Me.lblAirflowOr.AutoSize = True
        Me.lblAirflowOr.Location = New System.Drawing.Point(740, 92)
        Me.lblAirflowOr.Name = "lblAirflowOr"
        Me.lblAirflowOr.Size = New System.Drawing.Size(16, 13)
        Me.lblAirflowOr.TabIndex = 28
        Me.lblAirflowOr.Text = "or"
        '
        'lblTorqueUnits
        '
        Me.lblTorqueUnits.AutoSize = True
        Me.lblTorqueUnits.Location = New System.Drawing.Point(710, 118)
        Me.lblTorqueUnits.Name = "lblTorqueUnits"
        Me.lblTorqueUnits.Size = New System.Drawing.Size(31, 13)
        Me.lblTorqueUnits.TabIndex = 31
        Me.lblTorqueUnits.Text = "in-lbs"
        '
        'txtCalculatedRequiredTorque
        '
        Me.txtCalculatedRequiredTorque.Location = New System.Drawing.Point(636, 115)
        Me.txtCalculatedRequiredTorque.Name = "txtCalculatedRequiredTorque"
        Me.txtCalculatedRequiredTorque.Size = New System.Drawing.Size(64, 20)
        Me.txtCalculatedRequiredTorque.TabIndex = 11
        Me.txtCalculatedRequiredTorque.TabStop = False
        Me.txtCalculatedRequiredTorque.Text = "0"
        Me.txtCalculatedRequiredTorque.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAirFlowCFMUnits
        '
        Me.lblAirFlowCFMUnits.AutoSize = True
        Me.lblAirFlowCFMUnits.Location = New System.Drawing.Point(710, 92)
        Me.lblAirFlowCFMUnits.Name = "lblAirFlowCFMUnits"
        Me.lblAirFlowCFMUnits.Size = New System.Drawing.Size(24, 13)
        Me.lblAirFlowCFMUnits.TabIndex = 27
        Me.lblAirFlowCFMUnits.Text = "cfm"
        '
        'lblmanufacturerstorqueRatingUnits
        '
        Me.lblmanufacturerstorqueRatingUnits.AutoSize = True
        Me.lblmanufacturerstorqueRatingUnits.Location = New System.Drawing.Point(930, 65)
        Me.lblmanufacturerstorqueRatingUnits.Name = "lblmanufacturerstorqueRatingUnits"
        Me.lblmanufacturerstorqueRatingUnits.Size = New System.Drawing.Size(48, 13)
        Me.lblmanufacturerstorqueRatingUnits.TabIndex = 25
        Me.lblmanufacturerstorqueRatingUnits.Text = "in-lbs/ft2"
        '
        'txtManufacturersTorqueRating
        '
        Me.txtManufacturersTorqueRating.Location = New System.Drawing.Point(860, 62)
        Me.txtManufacturersTorqueRating.Name = "txtManufacturersTorqueRating"
        Me.txtManufacturersTorqueRating.Size = New System.Drawing.Size(64, 20)
        Me.txtManufacturersTorqueRating.TabIndex = 8
        Me.txtManufacturersTorqueRating.Text = "0"
        Me.txtManufacturersTorqueRating.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAirFlowCFM
        '
        Me.txtAirFlowCFM.Location = New System.Drawing.Point(636, 89)
        Me.txtAirFlowCFM.Name = "txtAirFlowCFM"
        Me.txtAirFlowCFM.Size = New System.Drawing.Size(64, 20)
        Me.txtAirFlowCFM.TabIndex = 9
        Me.txtAirFlowCFM.Text = "0"
        Me.txtAirFlowCFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxDamperBladeType
        '
        Me.cbxDamperBladeType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxDamperBladeType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxDamperBladeType.FormattingEnabled = True
        Me.cbxDamperBladeType.Location = New System.Drawing.Point(636, 62)
        Me.cbxDamperBladeType.Name = "cbxDamperBladeType"
        Me.cbxDamperBladeType.Size = New System.Drawing.Size(218, 21)
        Me.cbxDamperBladeType.TabIndex = 7
        '
        'lblDamperDiameterUnits
        '
        Me.lblDamperDiameterUnits.AutoSize = True
        Me.lblDamperDiameterUnits.Location = New System.Drawing.Point(206, 70)
        Me.lblDamperDiameterUnits.Name = "lblDamperDiameterUnits"
        Me.lblDamperDiameterUnits.Size = New System.Drawing.Size(15, 13)
        Me.lblDamperDiameterUnits.TabIndex = 21
        Me.lblDamperDiameterUnits.Text = "in"
        '
        'txtDamperDiameter
        '
        Me.txtDamperDiameter.Location = New System.Drawing.Point(132, 67)
        Me.txtDamperDiameter.Name = "txtDamperDiameter"
        Me.txtDamperDiameter.Size = New System.Drawing.Size(64, 20)
        Me.txtDamperDiameter.TabIndex = 2
        Me.txtDamperDiameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDamperHeightUnits
        '
        Me.lblDamperHeightUnits.AutoSize = True
        Me.lblDamperHeightUnits.Location = New System.Drawing.Point(206, 71)
        Me.lblDamperHeightUnits.Name = "lblDamperHeightUnits"
        Me.lblDamperHeightUnits.Size = New System.Drawing.Size(15, 13)
        Me.lblDamperHeightUnits.TabIndex = 19
        Me.lblDamperHeightUnits.Text = "in"
        '
        'lblDamperWidthUnits
        '
        Me.lblDamperWidthUnits.AutoSize = True
        Me.lblDamperWidthUnits.Location = New System.Drawing.Point(206, 48)
        Me.lblDamperWidthUnits.Name = "lblDamperWidthUnits"
        Me.lblDamperWidthUnits.Size = New System.Drawing.Size(15, 13)
        Me.lblDamperWidthUnits.TabIndex = 20
        Me.lblDamperWidthUnits.Text = "in"
        '
        'txtDamperWidth
        '
        Me.txtDamperWidth.Location = New System.Drawing.Point(132, 43)
        Me.txtDamperWidth.Name = "txtDamperWidth"
        Me.txtDamperWidth.Size = New System.Drawing.Size(64, 20)
        Me.txtDamperWidth.TabIndex = 1
        Me.txtDamperWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDamperHeight
        '
        Me.txtDamperHeight.Location = New System.Drawing.Point(132, 67)
        Me.txtDamperHeight.Name = "txtDamperHeight"
        Me.txtDamperHeight.Size = New System.Drawing.Size(64, 20)
        Me.txtDamperHeight.TabIndex = 2
        Me.txtDamperHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDamperHeight
        '
        Me.lblDamperHeight.Location = New System.Drawing.Point(19, 69)
        Me.lblDamperHeight.Name = "lblDamperHeight"
        Me.lblDamperHeight.Size = New System.Drawing.Size(107, 13)
        Me.lblDamperHeight.TabIndex = 18
        Me.lblDamperHeight.Text = "Damper height:"
        Me.lblDamperHeight.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxDamperType
        '
        Me.cbxDamperType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxDamperType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxDamperType.FormattingEnabled = True
        Me.cbxDamperType.Location = New System.Drawing.Point(132, 19)
        Me.cbxDamperType.Name = "cbxDamperType"
        Me.cbxDamperType.Size = New System.Drawing.Size(136, 21)
        Me.cbxDamperType.TabIndex = 0
        '
        'grpDamperActuatorSelection
        '
        Me.grpDamperActuatorSelection.Controls.Add(Me.pnlRecommendedColor)
        Me.grpDamperActuatorSelection.Controls.Add(Me.lblDamperRecommendedKey)
        Me.grpDamperActuatorSelection.Controls.Add(Me.cbxRunTime)
        Me.grpDamperActuatorSelection.Controls.Add(Me.lblDamperRunTime)
        Me.grpDamperActuatorSelection.Controls.Add(Me.btnDamperAddToSchedule)
        Me.grpDamperActuatorSelection.Controls.Add(Me.btnDamperUpdateSchedule)
        Me.grpDamperActuatorSelection.Controls.Add(Me.cbxStrokeLength)
        Me.grpDamperActuatorSelection.Controls.Add(Me.lblDamperStrokeLength)
        Me.grpDamperActuatorSelection.Controls.Add(Me.cbxNEMARating)
        Me.grpDamperActuatorSelection.Controls.Add(Me.lblDamperNEMARating)
        Me.grpDamperActuatorSelection.Controls.Add(Me.dgvActuators)
        Me.grpDamperActuatorSelection.Controls.Add(Me.cbxConnection)
        Me.grpDamperActuatorSelection.Controls.Add(Me.lblDamperConnection)
        Me.grpDamperActuatorSelection.Controls.Add(Me.cbxNominalVoltage)
        Me.grpDamperActuatorSelection.Controls.Add(Me.lblDamperNominalVoltage)
        Me.grpDamperActuatorSelection.Controls.Add(Me.cbxActuatorAuxiliarySwitch)
        Me.grpDamperActuatorSelection.Controls.Add(Me.lblDamperAuxillarySwitch)
        Me.grpDamperActuatorSelection.Controls.Add(Me.cbxControlSignal)
        Me.grpDamperActuatorSelection.Controls.Add(Me.lblDamperControlSignal)
        Me.grpDamperActuatorSelection.Location = New System.Drawing.Point(3, 229)
        Me.grpDamperActuatorSelection.Name = "grpDamperActuatorSelection"
        Me.grpDamperActuatorSelection.Size = New System.Drawing.Size(1000, 244)
        Me.grpDamperActuatorSelection.TabIndex = 43
        Me.grpDamperActuatorSelection.TabStop = False
        Me.grpDamperActuatorSelection.Text = "Actuator Selection"
        '
        'pnlRecommendedColor
        '
        Me.pnlRecommendedColor.BackColor = System.Drawing.Color.LightGreen
        Me.pnlRecommendedColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRecommendedColor.Location = New System.Drawing.Point(23, 216)
        Me.pnlRecommendedColor.Name = "pnlRecommendedColor"
        Me.pnlRecommendedColor.Size = New System.Drawing.Size(15, 11)
        Me.pnlRecommendedColor.TabIndex = 64
        '
        'lblDamperRecommendedKey
        '
        Me.lblDamperRecommendedKey.AutoSize = True
        Me.lblDamperRecommendedKey.Location = New System.Drawing.Point(44, 215)
        Me.lblDamperRecommendedKey.Name = "lblDamperRecommendedKey"
        Me.lblDamperRecommendedKey.Size = New System.Drawing.Size(126, 13)
        Me.lblDamperRecommendedKey.TabIndex = 63
        Me.lblDamperRecommendedKey.Text = "Recommended Selection"
        '
        'cbxRunTime
        '
        Me.cbxRunTime.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxRunTime.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxRunTime.FormattingEnabled = True
        Me.cbxRunTime.Location = New System.Drawing.Point(364, 16)
        Me.cbxRunTime.Name = "cbxRunTime"
        Me.cbxRunTime.Size = New System.Drawing.Size(109, 21)
        Me.cbxRunTime.TabIndex = 2
        '
        'lblDamperRunTime
        '
        Me.lblDamperRunTime.Location = New System.Drawing.Point(263, 19)
        Me.lblDamperRunTime.Name = "lblDamperRunTime"
        Me.lblDamperRunTime.Size = New System.Drawing.Size(95, 13)
        Me.lblDamperRunTime.TabIndex = 11
        Me.lblDamperRunTime.Text = "Run Time"
        Me.lblDamperRunTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnDamperAddToSchedule
        '
        Me.btnDamperAddToSchedule.Location = New System.Drawing.Point(857, 215)
        Me.btnDamperAddToSchedule.Name = "btnDamperAddToSchedule"
        Me.btnDamperAddToSchedule.Size = New System.Drawing.Size(137, 23)
        Me.btnDamperAddToSchedule.TabIndex = 8
        Me.btnDamperAddToSchedule.Text = "Add To Schedule"
        Me.btnDamperAddToSchedule.UseVisualStyleBackColor = True
        '
        'btnDamperUpdateSchedule
        '
        Me.btnDamperUpdateSchedule.Enabled = False
        Me.btnDamperUpdateSchedule.Location = New System.Drawing.Point(714, 215)
        Me.btnDamperUpdateSchedule.Name = "btnDamperUpdateSchedule"
        Me.btnDamperUpdateSchedule.Size = New System.Drawing.Size(137, 23)
        Me.btnDamperUpdateSchedule.TabIndex = 7
        Me.btnDamperUpdateSchedule.Text = "Update Schedule"
        Me.btnDamperUpdateSchedule.UseVisualStyleBackColor = True
        '
        'cbxStrokeLength
        '
        Me.cbxStrokeLength.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxStrokeLength.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxStrokeLength.FormattingEnabled = True
        Me.cbxStrokeLength.Location = New System.Drawing.Point(806, 16)
        Me.cbxStrokeLength.Name = "cbxStrokeLength"
        Me.cbxStrokeLength.Size = New System.Drawing.Size(109, 21)
        Me.cbxStrokeLength.TabIndex = 6
        Me.cbxStrokeLength.Visible = False
        '
        'lblDamperStrokeLength
        '
        Me.lblDamperStrokeLength.Location = New System.Drawing.Point(705, 19)
        Me.lblDamperStrokeLength.Name = "lblDamperStrokeLength"
        Me.lblDamperStrokeLength.Size = New System.Drawing.Size(95, 13)
        Me.lblDamperStrokeLength.TabIndex = 15
        Me.lblDamperStrokeLength.Text = "Stroke Length"
        Me.lblDamperStrokeLength.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblDamperStrokeLength.Visible = False
        '
        'cbxNEMARating
        '
        Me.cbxNEMARating.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxNEMARating.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxNEMARating.FormattingEnabled = True
        Me.cbxNEMARating.Location = New System.Drawing.Point(584, 39)
        Me.cbxNEMARating.Name = "cbxNEMARating"
        Me.cbxNEMARating.Size = New System.Drawing.Size(109, 21)
        Me.cbxNEMARating.TabIndex = 5
        '
        'lblDamperNEMARating
        '
        Me.lblDamperNEMARating.Location = New System.Drawing.Point(483, 42)
        Me.lblDamperNEMARating.Name = "lblDamperNEMARating"
        Me.lblDamperNEMARating.Size = New System.Drawing.Size(95, 13)
        Me.lblDamperNEMARating.TabIndex = 14
        Me.lblDamperNEMARating.Text = "NEMA Rating"
        Me.lblDamperNEMARating.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dgvActuators
        '
        Me.dgvActuators.AllowUserToAddRows = False
        Me.dgvActuators.AllowUserToDeleteRows = False
        Me.dgvActuators.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActuators.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvActuators.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvActuators.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcDamperModelNum, Me.dgcDamperTorqueForce, Me.dgcDamperRunTime, Me.dgcDamperType, Me.dgcDamperRotationStroke, Me.dgcDamperVoltage, Me.dgcDamperControlSignal, Me.dgcDamperEnclRating, Me.dgcDamperAuxSwitches, Me.dgcDamperDatasheet, Me.dgcDamperQty})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvActuators.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvActuators.IgnoreSelectionChanged = False
        Me.dgvActuators.Location = New System.Drawing.Point(22, 70)
        Me.dgvActuators.Name = "dgvActuators"
        Me.dgvActuators.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActuators.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvActuators.RowHeadersVisible = False
        Me.dgvActuators.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvActuators.Size = New System.Drawing.Size(972, 139)
        Me.dgvActuators.TabIndex = 4
        '
        'dgcDamperModelNum
        '
        Me.dgcDamperModelNum.DataPropertyName = "MfgPartNumber"
        Me.dgcDamperModelNum.HeaderText = "Model Number"
        Me.dgcDamperModelNum.Name = "dgcDamperModelNum"
        Me.dgcDamperModelNum.ReadOnly = True
        '
        'dgcDamperTorqueForce
        '
        Me.dgcDamperTorqueForce.DataPropertyName = "ActuatorTorque"
        DataGridViewCellStyle4.Format = "N2 'in'"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.dgcDamperTorqueForce.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcDamperTorqueForce.HeaderText = "Torque/Force"
        Me.dgcDamperTorqueForce.Name = "dgcDamperTorqueForce"
        Me.dgcDamperTorqueForce.ReadOnly = True
        Me.dgcDamperTorqueForce.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgcDamperRunTime
        '
        Me.dgcDamperRunTime.DataPropertyName = "ActuatorRunningTime"
        Me.dgcDamperRunTime.HeaderText = "Run Time"
        Me.dgcDamperRunTime.Name = "dgcDamperRunTime"
        Me.dgcDamperRunTime.ReadOnly = True
        Me.dgcDamperRunTime.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgcDamperType
        '
        Me.dgcDamperType.DataPropertyName = "ActuatorDamperPreselectText"
        Me.dgcDamperType.HeaderText = "Type"
        Me.dgcDamperType.Name = "dgcDamperType"
        Me.dgcDamperType.ReadOnly = True
        Me.dgcDamperType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgcDamperRotationStroke
        '
        Me.dgcDamperRotationStroke.DataPropertyName = "ActuatorRotationStroke"
        Me.dgcDamperRotationStroke.HeaderText = "Rotation/Stroke"
        Me.dgcDamperRotationStroke.Name = "dgcDamperRotationStroke"
        Me.dgcDamperRotationStroke.ReadOnly = True
        Me.dgcDamperRotationStroke.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgcDamperVoltage
        '
        Me.dgcDamperVoltage.DataPropertyName = "ActuatorPowerSourceFlagsText"
        Me.dgcDamperVoltage.HeaderText = "Voltage"
        Me.dgcDamperVoltage.Name = "dgcDamperVoltage"
        Me.dgcDamperVoltage.ReadOnly = True
        '
        'dgcDamperControlSignal
        '
        Me.dgcDamperControlSignal.DataPropertyName = "ActuatorSignalRangeText"
        Me.dgcDamperControlSignal.HeaderText = "Control Signal"
        Me.dgcDamperControlSignal.Name = "dgcDamperControlSignal"
        Me.dgcDamperControlSignal.ReadOnly = True
        '
        'dgcDamperEnclRating
        '
        Me.dgcDamperEnclRating.DataPropertyName = "ActuatorNemaRatingText"
        Me.dgcDamperEnclRating.HeaderText = "Encl Rating"
        Me.dgcDamperEnclRating.Name = "dgcDamperEnclRating"
        Me.dgcDamperEnclRating.ReadOnly = True
        '
        'dgcDamperAuxSwitches
        '
        Me.dgcDamperAuxSwitches.DataPropertyName = "ActuatorAuxSwitchesText"
        Me.dgcDamperAuxSwitches.HeaderText = "Aux. Switches"
        Me.dgcDamperAuxSwitches.Name = "dgcDamperAuxSwitches"
        Me.dgcDamperAuxSwitches.ReadOnly = True
        '
        'dgcDamperDatasheet
        '
        Me.dgcDamperDatasheet.DataPropertyName = "ActuatorDatasheet"
        Me.dgcDamperDatasheet.HeaderText = "Datasheet"
        Me.dgcDamperDatasheet.Name = "dgcDamperDatasheet"
        Me.dgcDamperDatasheet.ReadOnly = True
        '
        'dgcDamperQty
        '
        Me.dgcDamperQty.DataPropertyName = "ConfiguredQty"
        Me.dgcDamperQty.HeaderText = "Qty"
        Me.dgcDamperQty.Name = "dgcDamperQty"
        Me.dgcDamperQty.ReadOnly = True
        '
        'cbxConnection
        '
        Me.cbxConnection.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxConnection.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxConnection.FormattingEnabled = True
        Me.cbxConnection.Location = New System.Drawing.Point(132, 39)
        Me.cbxConnection.Name = "cbxConnection"
        Me.cbxConnection.Size = New System.Drawing.Size(109, 21)
        Me.cbxConnection.TabIndex = 1
        '
        'lblDamperConnection
        '
        Me.lblDamperConnection.Location = New System.Drawing.Point(34, 42)
        Me.lblDamperConnection.Name = "lblDamperConnection"
        Me.lblDamperConnection.Size = New System.Drawing.Size(92, 13)
        Me.lblDamperConnection.TabIndex = 10
        Me.lblDamperConnection.Text = "Connection:"
        Me.lblDamperConnection.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxNominalVoltage
        '
        Me.cbxNominalVoltage.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxNominalVoltage.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxNominalVoltage.FormattingEnabled = True
        Me.cbxNominalVoltage.Location = New System.Drawing.Point(132, 16)
        Me.cbxNominalVoltage.Name = "cbxNominalVoltage"
        Me.cbxNominalVoltage.Size = New System.Drawing.Size(109, 21)
        Me.cbxNominalVoltage.TabIndex = 0
        '
        'lblDamperNominalVoltage
        '
        Me.lblDamperNominalVoltage.Location = New System.Drawing.Point(22, 18)
        Me.lblDamperNominalVoltage.Name = "lblDamperNominalVoltage"
        Me.lblDamperNominalVoltage.Size = New System.Drawing.Size(104, 13)
        Me.lblDamperNominalVoltage.TabIndex = 9
        Me.lblDamperNominalVoltage.Text = "Nominal Voltage:"
        Me.lblDamperNominalVoltage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxActuatorAuxiliarySwitch
        '
        Me.cbxActuatorAuxiliarySwitch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxActuatorAuxiliarySwitch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxActuatorAuxiliarySwitch.FormattingEnabled = True
        Me.cbxActuatorAuxiliarySwitch.Location = New System.Drawing.Point(364, 39)
        Me.cbxActuatorAuxiliarySwitch.Name = "cbxActuatorAuxiliarySwitch"
        Me.cbxActuatorAuxiliarySwitch.Size = New System.Drawing.Size(109, 21)
        Me.cbxActuatorAuxiliarySwitch.TabIndex = 3
        Me.cbxActuatorAuxiliarySwitch.Tag = "4"
        '
        'lblDamperAuxillarySwitch
        '
        Me.lblDamperAuxillarySwitch.Location = New System.Drawing.Point(240, 46)
        Me.lblDamperAuxillarySwitch.Name = "lblDamperAuxillarySwitch"
        Me.lblDamperAuxillarySwitch.Size = New System.Drawing.Size(118, 13)
        Me.lblDamperAuxillarySwitch.TabIndex = 12
        Me.lblDamperAuxillarySwitch.Text = "Built-In Aux. Switch:"
        Me.lblDamperAuxillarySwitch.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxControlSignal
        '
        Me.cbxControlSignal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxControlSignal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxControlSignal.FormattingEnabled = True
        Me.cbxControlSignal.Location = New System.Drawing.Point(584, 16)
        Me.cbxControlSignal.Name = "cbxControlSignal"
        Me.cbxControlSignal.Size = New System.Drawing.Size(109, 21)
        Me.cbxControlSignal.TabIndex = 4
        '
        'lblDamperControlSignal
        '
        Me.lblDamperControlSignal.Location = New System.Drawing.Point(483, 19)
        Me.lblDamperControlSignal.Name = "lblDamperControlSignal"
        Me.lblDamperControlSignal.Size = New System.Drawing.Size(95, 13)
        Me.lblDamperControlSignal.TabIndex = 13
        Me.lblDamperControlSignal.Text = "Control Signal:"
        Me.lblDamperControlSignal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pbLogo
        '
        Me.pbLogo.Image = CType(resources.GetObject("pbLogo.Image"), System.Drawing.Image)
        Me.pbLogo.Location = New System.Drawing.Point(898, 19)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(105, 42)
        Me.pbLogo.TabIndex = 41
        Me.pbLogo.TabStop = False
        '
        'uctDamperActuatorPartSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpDamperActuatorSelection)
        Me.Controls.Add(Me.grpDamperApplicationParameters)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.grpDamperActuatorTypes)
        Me.Name = "uctDamperActuatorPartSelection"
        Me.Size = New System.Drawing.Size(1015, 477)
        Me.grpDamperApplicationParameters.ResumeLayout(False)
        Me.grpDamperApplicationParameters.PerformLayout()
        Me.grpDamperActuatorSelection.ResumeLayout(False)
        Me.grpDamperActuatorSelection.PerformLayout()
        CType(Me.dgvActuators, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents grpDamperActuatorTypes As GroupBox
    Friend WithEvents grpDamperApplicationParameters As GroupBox
    Friend WithEvents grpDamperActuatorSelection As GroupBox
    Friend WithEvents cbxDamperType As ComboBox
    Friend WithEvents lblDamperType As Label
    Friend WithEvents lblDamperDiameterUnits As Label
    Friend WithEvents txtDamperDiameter As TextBox
    Friend WithEvents lblDamperDiameter As Label
    Friend WithEvents lblDamperHeightUnits As Label
    Friend WithEvents lblDamperWidthUnits As Label
    Friend WithEvents txtDamperWidth As TextBox
    Friend WithEvents txtDamperHeight As TextBox
    Friend WithEvents lblDamperWidth As Label
    Friend WithEvents lblDamperHeight As Label
    Friend WithEvents lblTorqueUnits As Label
    Friend WithEvents txtCalculatedRequiredTorque As TextBox
    Friend WithEvents lblCalculatedRequiredTorque As Label
    Friend WithEvents lblAirFlowCFMUnits As Label
    Friend WithEvents lblmanufacturerstorqueRatingUnits As Label
    Friend WithEvents txtManufacturersTorqueRating As TextBox
    Friend WithEvents txtAirFlowCFM As TextBox
    Friend WithEvents lblAirFlowCFM As Label
    Friend WithEvents cbxDamperBladeType As ComboBox
    Friend WithEvents lblDamperBladeType As Label
    Friend WithEvents lblAirFlowFPMUnits As Label
    Friend WithEvents txtAirFlowFPM As TextBox
    Friend WithEvents lblAirflowOr As Label
    Friend WithEvents cbxConnection As ComboBox
    Friend WithEvents lblDamperConnection As Label
    Friend WithEvents cbxNominalVoltage As ComboBox
    Friend WithEvents lblDamperNominalVoltage As Label
    Friend WithEvents cbxActuatorAuxiliarySwitch As ComboBox
    Friend WithEvents lblDamperAuxillarySwitch As Label
    Friend WithEvents cbxControlSignal As ComboBox
    Friend WithEvents lblDamperControlSignal As Label
    Friend WithEvents dgvActuators As DalvirixDataGridView
    Friend WithEvents btnDamperAddToSchedule As Button
    Friend WithEvents lblCalculatedAreaUnit As Label
    Friend WithEvents txtCalculatedArea As TextBox
    Friend WithEvents lblDamperArea As Label
    Friend WithEvents btnDamperUpdateSchedule As Button
    Friend WithEvents cbxNEMARating As ComboBox
    Friend WithEvents lblDamperNEMARating As Label
    Friend WithEvents cbxStrokeLength As ComboBox
    Friend WithEvents lblDamperStrokeLength As Label
    Friend WithEvents cbxRunTime As ComboBox
    Friend WithEvents lblDamperRunTime As Label
    Friend WithEvents radFpmLevel0 As RadioButton
    Friend WithEvents radFpmLevel2 As RadioButton
    Friend WithEvents radFpmLevel1 As RadioButton
    Friend WithEvents lnkDamperTorque As LinkLabel
    Friend WithEvents lnkDamperRecommendations As LinkLabel
    Friend WithEvents lnkDamperFormulas As LinkLabel
    Friend WithEvents txtDamperDisclaimer As TextBox
    Friend WithEvents pnlRecommendedColor As Panel
    Friend WithEvents lblDamperRecommendedKey As Label
    Friend WithEvents dgcDamperModelNum As DataGridViewTextBoxColumn
    Friend WithEvents dgcDamperTorqueForce As DataGridViewTextBoxColumn
    Friend WithEvents dgcDamperRunTime As DataGridViewTextBoxColumn
    Friend WithEvents dgcDamperType As DataGridViewTextBoxColumn
    Friend WithEvents dgcDamperRotationStroke As DataGridViewTextBoxColumn
    Friend WithEvents dgcDamperVoltage As DataGridViewTextBoxColumn
    Friend WithEvents dgcDamperControlSignal As DataGridViewTextBoxColumn
    Friend WithEvents dgcDamperEnclRating As DataGridViewTextBoxColumn
    Friend WithEvents dgcDamperAuxSwitches As DataGridViewTextBoxColumn
    Friend WithEvents dgcDamperDatasheet As DataGridViewTextBoxColumn
    Friend WithEvents dgcDamperQty As DataGridViewTextBoxColumn
    Friend WithEvents lblCrankArmLengthUnits As Label
    Friend WithEvents txtCrankArmLength As TextBox
    Friend WithEvents lblCrankArmLength As Label
    Friend WithEvents lblRequiredForceUnits As Label
    Friend WithEvents txtRequiredForce As TextBox
    Friend WithEvents lblRequiredForce As Label
    Friend WithEvents chkJackshaft As CheckBox
End Class
