<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomScheduleAttributes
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
        Me.tcCustomAttributes = New System.Windows.Forms.TabControl()
        Me.tpWater = New System.Windows.Forms.TabPage()
        Me.txtCustomNameWater = New System.Windows.Forms.TextBox()
        Me.chkUseCustomName = New System.Windows.Forms.CheckBox()
        Me.lblCustomAttributeName = New System.Windows.Forms.Label()
        Me.btnWaterDown = New System.Windows.Forms.Button()
        Me.btnWaterUp = New System.Windows.Forms.Button()
        Me.chkListWater = New System.Windows.Forms.CheckedListBox()
        Me.tpSteam = New System.Windows.Forms.TabPage()
        Me.txtCustomNameSteam = New System.Windows.Forms.TextBox()
        Me.chkUseCustomNameSteam = New System.Windows.Forms.CheckBox()
        Me.lblCustomAttributeNameSteam = New System.Windows.Forms.Label()
        Me.btnSteamDown = New System.Windows.Forms.Button()
        Me.btnSteamUp = New System.Windows.Forms.Button()
        Me.chkListSteam = New System.Windows.Forms.CheckedListBox()
        Me.tpPressureIndependent = New System.Windows.Forms.TabPage()
        Me.txtCustomNamePressureIndependent = New System.Windows.Forms.TextBox()
        Me.chkUseCustomNamePressureIndependent = New System.Windows.Forms.CheckBox()
        Me.lblCustomAttributeNamePressureIndependent = New System.Windows.Forms.Label()
        Me.btnPIDown = New System.Windows.Forms.Button()
        Me.btnPIUp = New System.Windows.Forms.Button()
        Me.chkListPressureIndependent = New System.Windows.Forms.CheckedListBox()
        Me.tpDamperActuator = New System.Windows.Forms.TabPage()
        Me.txtCustomNameDamperActuator = New System.Windows.Forms.TextBox()
        Me.chkUseCustomNameDamperActuator = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnDamperActuatorDown = New System.Windows.Forms.Button()
        Me.btnDamperActuatorUp = New System.Windows.Forms.Button()
        Me.chkListDamperActuator = New System.Windows.Forms.CheckedListBox()
        Me.tpRetrofit = New System.Windows.Forms.TabPage()
        Me.txtCustomNameRetrofit = New System.Windows.Forms.TextBox()
        Me.chkUseCustomNameRetrofit = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnRetrofitDown = New System.Windows.Forms.Button()
        Me.btnRetrofitUp = New System.Windows.Forms.Button()
        Me.chkListRetrofit = New System.Windows.Forms.CheckedListBox()
        Me.tpPiping = New System.Windows.Forms.TabPage()
        Me.txtCustomNamePiping = New System.Windows.Forms.TextBox()
        Me.chkUseCustomNamePiping = New System.Windows.Forms.CheckBox()
        Me.btnPipingDown = New System.Windows.Forms.Button()
        Me.btnPipingUp = New System.Windows.Forms.Button()
        Me.chkListPiping = New System.Windows.Forms.CheckedListBox()
        Me.tpSensors = New System.Windows.Forms.TabPage()
        Me.lblCustomAttributeNameSensors = New System.Windows.Forms.Label()
        Me.txtCustomNameSensors = New System.Windows.Forms.TextBox()
        Me.chkUseCustomNameSensors = New System.Windows.Forms.CheckBox()
        Me.btnSensorsDown = New System.Windows.Forms.Button()
        Me.btnSensorsUp = New System.Windows.Forms.Button()
        Me.chkListSensors = New System.Windows.Forms.CheckedListBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnDeselectAll = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tcCustomAttributes.SuspendLayout()
        Me.tpWater.SuspendLayout()
        Me.tpSteam.SuspendLayout()
        Me.tpPressureIndependent.SuspendLayout()
        Me.tpDamperActuator.SuspendLayout()
        Me.tpRetrofit.SuspendLayout()
        Me.tpPiping.SuspendLayout()
        Me.tpSensors.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcCustomAttributes
        '
        Me.tcCustomAttributes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcCustomAttributes.Controls.Add(Me.tpWater)
        Me.tcCustomAttributes.Controls.Add(Me.tpSteam)
        Me.tcCustomAttributes.Controls.Add(Me.tpPressureIndependent)
        Me.tcCustomAttributes.Controls.Add(Me.tpDamperActuator)
        Me.tcCustomAttributes.Controls.Add(Me.tpRetrofit)
        Me.tcCustomAttributes.Controls.Add(Me.tpPiping)
        Me.tcCustomAttributes.Controls.Add(Me.tpSensors)
        Me.tcCustomAttributes.Location = New System.Drawing.Point(12, 12)
        Me.tcCustomAttributes.Name = "tcCustomAttributes"
        Me.tcCustomAttributes.SelectedIndex = 0
        Me.tcCustomAttributes.Size = New System.Drawing.Size(423, 492)
        Me.tcCustomAttributes.TabIndex = 0
        '
        'tpWater
        '
        Me.tpWater.AutoScroll = True
        Me.tpWater.Controls.Add(Me.txtCustomNameWater)
        Me.tpWater.Controls.Add(Me.chkUseCustomName)
        Me.tpWater.Controls.Add(Me.lblCustomAttributeName)
        Me.tpWater.Controls.Add(Me.btnWaterDown)
        Me.tpWater.Controls.Add(Me.btnWaterUp)
        Me.tpWater.Controls.Add(Me.chkListWater)
        Me.tpWater.Location = New System.Drawing.Point(4, 22)
        Me.tpWater.Name = "tpWater"
        Me.tpWater.Padding = New System.Windows.Forms.Padding(3)
        Me.tpWater.Size = New System.Drawing.Size(415, 466)
        Me.tpWater.TabIndex = 0
        Me.tpWater.Text = "Water"
        Me.tpWater.UseVisualStyleBackColor = True
        '
        'txtCustomNameWater
        '
        Me.txtCustomNameWater.Location = New System.Drawing.Point(206, 188)
        Me.txtCustomNameWater.Name = "txtCustomNameWater"
        Me.txtCustomNameWater.Size = New System.Drawing.Size(203, 20)
        Me.txtCustomNameWater.TabIndex = 5
        '
        'chkUseCustomName
        '
        Me.chkUseCustomName.AutoSize = True
        Me.chkUseCustomName.Location = New System.Drawing.Point(206, 150)
        Me.chkUseCustomName.Name = "chkUseCustomName"
        Me.chkUseCustomName.Size = New System.Drawing.Size(162, 17)
        Me.chkUseCustomName.TabIndex = 4
        Me.chkUseCustomName.Text = "Use Custome Attribute Name"
        Me.chkUseCustomName.UseVisualStyleBackColor = True
        '
        'lblCustomAttributeName
        '
        Me.lblCustomAttributeName.AutoSize = True
        Me.lblCustomAttributeName.Location = New System.Drawing.Point(206, 170)
        Me.lblCustomAttributeName.Name = "lblCustomAttributeName"
        Me.lblCustomAttributeName.Size = New System.Drawing.Size(118, 13)
        Me.lblCustomAttributeName.TabIndex = 3
        Me.lblCustomAttributeName.Text = "Custom Attribute Name:"
        '
        'btnWaterDown
        '
        Me.btnWaterDown.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWaterDown.Location = New System.Drawing.Point(206, 85)
        Me.btnWaterDown.Name = "btnWaterDown"
        Me.btnWaterDown.Size = New System.Drawing.Size(40, 38)
        Me.btnWaterDown.TabIndex = 2
        Me.btnWaterDown.Text = "¯"
        Me.btnWaterDown.UseVisualStyleBackColor = True
        '
        'btnWaterUp
        '
        Me.btnWaterUp.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWaterUp.Location = New System.Drawing.Point(206, 19)
        Me.btnWaterUp.Name = "btnWaterUp"
        Me.btnWaterUp.Size = New System.Drawing.Size(40, 38)
        Me.btnWaterUp.TabIndex = 1
        Me.btnWaterUp.Text = "­"
        Me.btnWaterUp.UseVisualStyleBackColor = True
        '
        'chkListWater
        '
        Me.chkListWater.FormattingEnabled = True
        Me.chkListWater.Location = New System.Drawing.Point(6, 6)
        Me.chkListWater.Name = "chkListWater"
        Me.chkListWater.Size = New System.Drawing.Size(194, 439)
        Me.chkListWater.TabIndex = 0
        '
        'tpSteam
        '
        Me.tpSteam.AutoScroll = True
        Me.tpSteam.Controls.Add(Me.txtCustomNameSteam)
        Me.tpSteam.Controls.Add(Me.chkUseCustomNameSteam)
        Me.tpSteam.Controls.Add(Me.lblCustomAttributeNameSteam)
        Me.tpSteam.Controls.Add(Me.btnSteamDown)
        Me.tpSteam.Controls.Add(Me.btnSteamUp)
        Me.tpSteam.Controls.Add(Me.chkListSteam)
        Me.tpSteam.Location = New System.Drawing.Point(4, 22)
        Me.tpSteam.Name = "tpSteam"
        Me.tpSteam.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSteam.Size = New System.Drawing.Size(415, 466)
        Me.tpSteam.TabIndex = 1
        Me.tpSteam.Text = "Steam"
        Me.tpSteam.UseVisualStyleBackColor = True
        '
        'txtCustomNameSteam
        '
        Me.txtCustomNameSteam.Location = New System.Drawing.Point(206, 188)
        Me.txtCustomNameSteam.Name = "txtCustomNameSteam"
        Me.txtCustomNameSteam.Size = New System.Drawing.Size(203, 20)
        Me.txtCustomNameSteam.TabIndex = 8
        '
        'chkUseCustomNameSteam
        '
        Me.chkUseCustomNameSteam.AutoSize = True
        Me.chkUseCustomNameSteam.Location = New System.Drawing.Point(206, 150)
        Me.chkUseCustomNameSteam.Name = "chkUseCustomNameSteam"
        Me.chkUseCustomNameSteam.Size = New System.Drawing.Size(162, 17)
        Me.chkUseCustomNameSteam.TabIndex = 7
        Me.chkUseCustomNameSteam.Text = "Use Custome Attribute Name"
        Me.chkUseCustomNameSteam.UseVisualStyleBackColor = True
        '
        'lblCustomAttributeNameSteam
        '
        Me.lblCustomAttributeNameSteam.AutoSize = True
        Me.lblCustomAttributeNameSteam.Location = New System.Drawing.Point(206, 170)
        Me.lblCustomAttributeNameSteam.Name = "lblCustomAttributeNameSteam"
        Me.lblCustomAttributeNameSteam.Size = New System.Drawing.Size(118, 13)
        Me.lblCustomAttributeNameSteam.TabIndex = 6
        Me.lblCustomAttributeNameSteam.Text = "Custom Attribute Name:"
        '
        'btnSteamDown
        '
        Me.btnSteamDown.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSteamDown.Location = New System.Drawing.Point(206, 85)
        Me.btnSteamDown.Name = "btnSteamDown"
        Me.btnSteamDown.Size = New System.Drawing.Size(40, 38)
        Me.btnSteamDown.TabIndex = 4
        Me.btnSteamDown.Text = "¯"
        Me.btnSteamDown.UseVisualStyleBackColor = True
        '
        'btnSteamUp
        '
        Me.btnSteamUp.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSteamUp.Location = New System.Drawing.Point(206, 19)
        Me.btnSteamUp.Name = "btnSteamUp"
        Me.btnSteamUp.Size = New System.Drawing.Size(40, 38)
        Me.btnSteamUp.TabIndex = 3
        Me.btnSteamUp.Text = "­"
        Me.btnSteamUp.UseVisualStyleBackColor = True
        '
        'chkListSteam
        '
        Me.chkListSteam.FormattingEnabled = True
        Me.chkListSteam.Location = New System.Drawing.Point(6, 6)
        Me.chkListSteam.Name = "chkListSteam"
        Me.chkListSteam.Size = New System.Drawing.Size(194, 439)
        Me.chkListSteam.TabIndex = 1
        '
        'tpPressureIndependent
        '
        Me.tpPressureIndependent.AutoScroll = True
        Me.tpPressureIndependent.Controls.Add(Me.txtCustomNamePressureIndependent)
        Me.tpPressureIndependent.Controls.Add(Me.chkUseCustomNamePressureIndependent)
        Me.tpPressureIndependent.Controls.Add(Me.lblCustomAttributeNamePressureIndependent)
        Me.tpPressureIndependent.Controls.Add(Me.btnPIDown)
        Me.tpPressureIndependent.Controls.Add(Me.btnPIUp)
        Me.tpPressureIndependent.Controls.Add(Me.chkListPressureIndependent)
        Me.tpPressureIndependent.Location = New System.Drawing.Point(4, 22)
        Me.tpPressureIndependent.Name = "tpPressureIndependent"
        Me.tpPressureIndependent.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPressureIndependent.Size = New System.Drawing.Size(415, 466)
        Me.tpPressureIndependent.TabIndex = 2
        Me.tpPressureIndependent.Text = "Pressure Independent"
        Me.tpPressureIndependent.UseVisualStyleBackColor = True
        '
        'txtCustomNamePressureIndependent
        '
        Me.txtCustomNamePressureIndependent.Location = New System.Drawing.Point(206, 188)
        Me.txtCustomNamePressureIndependent.Name = "txtCustomNamePressureIndependent"
        Me.txtCustomNamePressureIndependent.Size = New System.Drawing.Size(203, 20)
        Me.txtCustomNamePressureIndependent.TabIndex = 8
        '
        'chkUseCustomNamePressureIndependent
        '
        Me.chkUseCustomNamePressureIndependent.AutoSize = True
        Me.chkUseCustomNamePressureIndependent.Location = New System.Drawing.Point(206, 150)
        Me.chkUseCustomNamePressureIndependent.Name = "chkUseCustomNamePressureIndependent"
        Me.chkUseCustomNamePressureIndependent.Size = New System.Drawing.Size(162, 17)
        Me.chkUseCustomNamePressureIndependent.TabIndex = 7
        Me.chkUseCustomNamePressureIndependent.Text = "Use Custome Attribute Name"
        Me.chkUseCustomNamePressureIndependent.UseVisualStyleBackColor = True
        '
        'lblCustomAttributeNamePressureIndependent
        '
        Me.lblCustomAttributeNamePressureIndependent.AutoSize = True
        Me.lblCustomAttributeNamePressureIndependent.Location = New System.Drawing.Point(206, 170)
        Me.lblCustomAttributeNamePressureIndependent.Name = "lblCustomAttributeNamePressureIndependent"
        Me.lblCustomAttributeNamePressureIndependent.Size = New System.Drawing.Size(118, 13)
        Me.lblCustomAttributeNamePressureIndependent.TabIndex = 6
        Me.lblCustomAttributeNamePressureIndependent.Text = "Custom Attribute Name:"
        '
        'btnPIDown
        '
        Me.btnPIDown.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPIDown.Location = New System.Drawing.Point(206, 85)
        Me.btnPIDown.Name = "btnPIDown"
        Me.btnPIDown.Size = New System.Drawing.Size(40, 38)
        Me.btnPIDown.TabIndex = 4
        Me.btnPIDown.Text = "¯"
        Me.btnPIDown.UseVisualStyleBackColor = True
        '
        'btnPIUp
        '
        Me.btnPIUp.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPIUp.Location = New System.Drawing.Point(206, 19)
        Me.btnPIUp.Name = "btnPIUp"
        Me.btnPIUp.Size = New System.Drawing.Size(40, 38)
        Me.btnPIUp.TabIndex = 3
        Me.btnPIUp.Text = "­"
        Me.btnPIUp.UseVisualStyleBackColor = True
        '
        'chkListPressureIndependent
        '
        Me.chkListPressureIndependent.FormattingEnabled = True
        Me.chkListPressureIndependent.Location = New System.Drawing.Point(6, 6)
        Me.chkListPressureIndependent.Name = "chkListPressureIndependent"
        Me.chkListPressureIndependent.Size = New System.Drawing.Size(194, 439)
        Me.chkListPressureIndependent.TabIndex = 1
        '
        'tpDamperActuator
        '
        Me.tpDamperActuator.Controls.Add(Me.txtCustomNameDamperActuator)
        Me.tpDamperActuator.Controls.Add(Me.chkUseCustomNameDamperActuator)
        Me.tpDamperActuator.Controls.Add(Me.Label4)
        Me.tpDamperActuator.Controls.Add(Me.btnDamperActuatorDown)
        Me.tpDamperActuator.Controls.Add(Me.btnDamperActuatorUp)
        Me.tpDamperActuator.Controls.Add(Me.chkListDamperActuator)
        Me.tpDamperActuator.Location = New System.Drawing.Point(4, 22)
        Me.tpDamperActuator.Name = "tpDamperActuator"
        Me.tpDamperActuator.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDamperActuator.Size = New System.Drawing.Size(415, 466)
        Me.tpDamperActuator.TabIndex = 3
        Me.tpDamperActuator.Text = "Damper Actuator"
        Me.tpDamperActuator.UseVisualStyleBackColor = True
        '
        'txtCustomNameDamperActuator
        '
        Me.txtCustomNameDamperActuator.Location = New System.Drawing.Point(206, 188)
        Me.txtCustomNameDamperActuator.Name = "txtCustomNameDamperActuator"
        Me.txtCustomNameDamperActuator.Size = New System.Drawing.Size(203, 20)
        Me.txtCustomNameDamperActuator.TabIndex = 8
        '
        'chkUseCustomNameDamperActuator
        '
        Me.chkUseCustomNameDamperActuator.AutoSize = True
        Me.chkUseCustomNameDamperActuator.Location = New System.Drawing.Point(206, 150)
        Me.chkUseCustomNameDamperActuator.Name = "chkUseCustomNameDamperActuator"
        Me.chkUseCustomNameDamperActuator.Size = New System.Drawing.Size(162, 17)
        Me.chkUseCustomNameDamperActuator.TabIndex = 7
        Me.chkUseCustomNameDamperActuator.Text = "Use Custome Attribute Name"
        Me.chkUseCustomNameDamperActuator.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(206, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Custom Attribute Name:"
        '
        'btnDamperActuatorDown
        '
        Me.btnDamperActuatorDown.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDamperActuatorDown.Location = New System.Drawing.Point(206, 85)
        Me.btnDamperActuatorDown.Name = "btnDamperActuatorDown"
        Me.btnDamperActuatorDown.Size = New System.Drawing.Size(40, 38)
        Me.btnDamperActuatorDown.TabIndex = 5
        Me.btnDamperActuatorDown.Text = "¯"
        Me.btnDamperActuatorDown.UseVisualStyleBackColor = True
        '
        'btnDamperActuatorUp
        '
        Me.btnDamperActuatorUp.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDamperActuatorUp.Location = New System.Drawing.Point(206, 19)
        Me.btnDamperActuatorUp.Name = "btnDamperActuatorUp"
        Me.btnDamperActuatorUp.Size = New System.Drawing.Size(40, 38)
        Me.btnDamperActuatorUp.TabIndex = 4
        Me.btnDamperActuatorUp.Text = "­"
        Me.btnDamperActuatorUp.UseVisualStyleBackColor = True
        '
        'chkListDamperActuator
        '
        Me.chkListDamperActuator.FormattingEnabled = True
        Me.chkListDamperActuator.Location = New System.Drawing.Point(6, 6)
        Me.chkListDamperActuator.Name = "chkListDamperActuator"
        Me.chkListDamperActuator.Size = New System.Drawing.Size(194, 439)
        Me.chkListDamperActuator.TabIndex = 3
        '
        'tpRetrofit
        '
        Me.tpRetrofit.Controls.Add(Me.txtCustomNameRetrofit)
        Me.tpRetrofit.Controls.Add(Me.chkUseCustomNameRetrofit)
        Me.tpRetrofit.Controls.Add(Me.Label5)
        Me.tpRetrofit.Controls.Add(Me.btnRetrofitDown)
        Me.tpRetrofit.Controls.Add(Me.btnRetrofitUp)
        Me.tpRetrofit.Controls.Add(Me.chkListRetrofit)
        Me.tpRetrofit.Location = New System.Drawing.Point(4, 22)
        Me.tpRetrofit.Name = "tpRetrofit"
        Me.tpRetrofit.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRetrofit.Size = New System.Drawing.Size(415, 466)
        Me.tpRetrofit.TabIndex = 4
        Me.tpRetrofit.Text = "Retrofit"
        Me.tpRetrofit.UseVisualStyleBackColor = True
        '
        'txtCustomNameRetrofit
        '
        Me.txtCustomNameRetrofit.Location = New System.Drawing.Point(206, 188)
        Me.txtCustomNameRetrofit.Name = "txtCustomNameRetrofit"
        Me.txtCustomNameRetrofit.Size = New System.Drawing.Size(203, 20)
        Me.txtCustomNameRetrofit.TabIndex = 8
        '
        'chkUseCustomNameRetrofit
        '
        Me.chkUseCustomNameRetrofit.AutoSize = True
        Me.chkUseCustomNameRetrofit.Location = New System.Drawing.Point(206, 150)
        Me.chkUseCustomNameRetrofit.Name = "chkUseCustomNameRetrofit"
        Me.chkUseCustomNameRetrofit.Size = New System.Drawing.Size(162, 17)
        Me.chkUseCustomNameRetrofit.TabIndex = 7
        Me.chkUseCustomNameRetrofit.Text = "Use Custome Attribute Name"
        Me.chkUseCustomNameRetrofit.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(206, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Custom Attribute Name:"
        '
        'btnRetrofitDown
        '
        Me.btnRetrofitDown.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetrofitDown.Location = New System.Drawing.Point(206, 85)
        Me.btnRetrofitDown.Name = "btnRetrofitDown"
        Me.btnRetrofitDown.Size = New System.Drawing.Size(40, 38)
        Me.btnRetrofitDown.TabIndex = 5
        Me.btnRetrofitDown.Text = "¯"
        Me.btnRetrofitDown.UseVisualStyleBackColor = True
        '
        'btnRetrofitUp
        '
        Me.btnRetrofitUp.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetrofitUp.Location = New System.Drawing.Point(206, 19)
        Me.btnRetrofitUp.Name = "btnRetrofitUp"
        Me.btnRetrofitUp.Size = New System.Drawing.Size(40, 38)
        Me.btnRetrofitUp.TabIndex = 4
        Me.btnRetrofitUp.Text = "­"
        Me.btnRetrofitUp.UseVisualStyleBackColor = True
        '
        'chkListRetrofit
        '
        Me.chkListRetrofit.FormattingEnabled = True
        Me.chkListRetrofit.Location = New System.Drawing.Point(6, 6)
        Me.chkListRetrofit.Name = "chkListRetrofit"
        Me.chkListRetrofit.Size = New System.Drawing.Size(194, 439)
        Me.chkListRetrofit.TabIndex = 3
        '
        'tpPiping
        '
        Me.tpPiping.Controls.Add(Me.txtCustomNamePiping)
        Me.tpPiping.Controls.Add(Me.chkUseCustomNamePiping)
        Me.tpPiping.Controls.Add(Me.btnPipingDown)
        Me.tpPiping.Controls.Add(Me.btnPipingUp)
        Me.tpPiping.Controls.Add(Me.chkListPiping)
        Me.tpPiping.Location = New System.Drawing.Point(4, 22)
        Me.tpPiping.Name = "tpPiping"
        Me.tpPiping.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPiping.Size = New System.Drawing.Size(415, 466)
        Me.tpPiping.TabIndex = 5
        Me.tpPiping.Text = "Piping"
        Me.tpPiping.UseVisualStyleBackColor = True
        '
        'txtCustomNamePiping
        '
        Me.txtCustomNamePiping.Location = New System.Drawing.Point(206, 173)
        Me.txtCustomNamePiping.Name = "txtCustomNamePiping"
        Me.txtCustomNamePiping.Size = New System.Drawing.Size(203, 20)
        Me.txtCustomNamePiping.TabIndex = 11
        '
        'chkUseCustomNamePiping
        '
        Me.chkUseCustomNamePiping.AutoSize = True
        Me.chkUseCustomNamePiping.Location = New System.Drawing.Point(206, 150)
        Me.chkUseCustomNamePiping.Name = "chkUseCustomNamePiping"
        Me.chkUseCustomNamePiping.Size = New System.Drawing.Size(162, 17)
        Me.chkUseCustomNamePiping.TabIndex = 10
        Me.chkUseCustomNamePiping.Text = "Use Custome Attribute Name"
        Me.chkUseCustomNamePiping.UseVisualStyleBackColor = True
        '
        'btnPipingDown
        '
        Me.btnPipingDown.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPipingDown.Location = New System.Drawing.Point(206, 85)
        Me.btnPipingDown.Name = "btnPipingDown"
        Me.btnPipingDown.Size = New System.Drawing.Size(40, 38)
        Me.btnPipingDown.TabIndex = 8
        Me.btnPipingDown.Text = "¯"
        Me.btnPipingDown.UseVisualStyleBackColor = True
        '
        'btnPipingUp
        '
        Me.btnPipingUp.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPipingUp.Location = New System.Drawing.Point(206, 19)
        Me.btnPipingUp.Name = "btnPipingUp"
        Me.btnPipingUp.Size = New System.Drawing.Size(40, 38)
        Me.btnPipingUp.TabIndex = 7
        Me.btnPipingUp.Text = "­"
        Me.btnPipingUp.UseVisualStyleBackColor = True
        '
        'chkListPiping
        '
        Me.chkListPiping.FormattingEnabled = True
        Me.chkListPiping.Location = New System.Drawing.Point(6, 6)
        Me.chkListPiping.Name = "chkListPiping"
        Me.chkListPiping.Size = New System.Drawing.Size(194, 439)
        Me.chkListPiping.TabIndex = 6
        '
        'tpSensors
        '
        Me.tpSensors.Controls.Add(Me.lblCustomAttributeNameSensors)
        Me.tpSensors.Controls.Add(Me.txtCustomNameSensors)
        Me.tpSensors.Controls.Add(Me.chkUseCustomNameSensors)
        Me.tpSensors.Controls.Add(Me.btnSensorsDown)
        Me.tpSensors.Controls.Add(Me.btnSensorsUp)
        Me.tpSensors.Controls.Add(Me.chkListSensors)
        Me.tpSensors.Location = New System.Drawing.Point(4, 22)
        Me.tpSensors.Name = "tpSensors"
        Me.tpSensors.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSensors.Size = New System.Drawing.Size(415, 466)
        Me.tpSensors.TabIndex = 7
        Me.tpSensors.Text = "Sensors"
        Me.tpSensors.UseVisualStyleBackColor = True
        '
        'lblCustomAttributeNameSensors
        '
        Me.lblCustomAttributeNameSensors.AutoSize = True
        Me.lblCustomAttributeNameSensors.Location = New System.Drawing.Point(206, 170)
        Me.lblCustomAttributeNameSensors.Name = "lblCustomAttributeNameSensors"
        Me.lblCustomAttributeNameSensors.Size = New System.Drawing.Size(118, 13)
        Me.lblCustomAttributeNameSensors.TabIndex = 12
        Me.lblCustomAttributeNameSensors.Text = "Custom Attribute Name:"
        '
        'txtCustomNameSensors
        '
        Me.txtCustomNameSensors.Location = New System.Drawing.Point(206, 188)
        Me.txtCustomNameSensors.Name = "txtCustomNameSensors"
        Me.txtCustomNameSensors.Size = New System.Drawing.Size(203, 20)
        Me.txtCustomNameSensors.TabIndex = 11
        '
        'chkUseCustomNameSensors
        '
        Me.chkUseCustomNameSensors.AutoSize = True
        Me.chkUseCustomNameSensors.Location = New System.Drawing.Point(206, 150)
        Me.chkUseCustomNameSensors.Name = "chkUseCustomNameSensors"
        Me.chkUseCustomNameSensors.Size = New System.Drawing.Size(162, 17)
        Me.chkUseCustomNameSensors.TabIndex = 10
        Me.chkUseCustomNameSensors.Text = "Use Custome Attribute Name"
        Me.chkUseCustomNameSensors.UseVisualStyleBackColor = True
        '
        'btnSensorsDown
        '
        Me.btnSensorsDown.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSensorsDown.Location = New System.Drawing.Point(206, 85)
        Me.btnSensorsDown.Name = "btnSensorsDown"
        Me.btnSensorsDown.Size = New System.Drawing.Size(40, 38)
        Me.btnSensorsDown.TabIndex = 8
        Me.btnSensorsDown.Text = "¯"
        Me.btnSensorsDown.UseVisualStyleBackColor = True
        '
        'btnSensorsUp
        '
        Me.btnSensorsUp.Font = New System.Drawing.Font("Symbol", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSensorsUp.Location = New System.Drawing.Point(206, 19)
        Me.btnSensorsUp.Name = "btnSensorsUp"
        Me.btnSensorsUp.Size = New System.Drawing.Size(40, 38)
        Me.btnSensorsUp.TabIndex = 7
        Me.btnSensorsUp.Text = "­"
        Me.btnSensorsUp.UseVisualStyleBackColor = True
        '
        'chkListSensors
        '
        Me.chkListSensors.FormattingEnabled = True
        Me.chkListSensors.Location = New System.Drawing.Point(6, 6)
        Me.chkListSensors.Name = "chkListSensors"
        Me.chkListSensors.Size = New System.Drawing.Size(194, 439)
        Me.chkListSensors.TabIndex = 6
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(279, 510)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnDeselectAll
        '
        Me.btnDeselectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeselectAll.Location = New System.Drawing.Point(109, 510)
        Me.btnDeselectAll.Name = "btnDeselectAll"
        Me.btnDeselectAll.Size = New System.Drawing.Size(123, 23)
        Me.btnDeselectAll.TabIndex = 3
        Me.btnDeselectAll.Text = "Unselect all"
        Me.btnDeselectAll.UseVisualStyleBackColor = True
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.Location = New System.Drawing.Point(12, 510)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(91, 23)
        Me.btnSelectAll.TabIndex = 2
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(360, 510)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmCustomScheduleAttributes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 545)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.btnDeselectAll)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.tcCustomAttributes)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(348, 394)
        Me.Name = "frmCustomScheduleAttributes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Custom Attributes"
        Me.tcCustomAttributes.ResumeLayout(False)
        Me.tpWater.ResumeLayout(False)
        Me.tpWater.PerformLayout()
        Me.tpSteam.ResumeLayout(False)
        Me.tpSteam.PerformLayout()
        Me.tpPressureIndependent.ResumeLayout(False)
        Me.tpPressureIndependent.PerformLayout()
        Me.tpDamperActuator.ResumeLayout(False)
        Me.tpDamperActuator.PerformLayout()
        Me.tpRetrofit.ResumeLayout(False)
        Me.tpRetrofit.PerformLayout()
        Me.tpPiping.ResumeLayout(False)
        Me.tpPiping.PerformLayout()
        Me.tpSensors.ResumeLayout(False)
        Me.tpSensors.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcCustomAttributes As System.Windows.Forms.TabControl
    Friend WithEvents tpWater As System.Windows.Forms.TabPage
    Friend WithEvents tpSteam As System.Windows.Forms.TabPage
    Friend WithEvents tpPressureIndependent As System.Windows.Forms.TabPage
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnDeselectAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkListWater As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkListSteam As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkListPressureIndependent As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnWaterDown As System.Windows.Forms.Button
    Friend WithEvents btnWaterUp As System.Windows.Forms.Button
    Friend WithEvents btnSteamDown As System.Windows.Forms.Button
    Friend WithEvents btnSteamUp As System.Windows.Forms.Button
    Friend WithEvents btnPIDown As System.Windows.Forms.Button
    Friend WithEvents btnPIUp As System.Windows.Forms.Button
    Friend WithEvents tpDamperActuator As System.Windows.Forms.TabPage
    Friend WithEvents tpRetrofit As System.Windows.Forms.TabPage
    Friend WithEvents btnDamperActuatorDown As System.Windows.Forms.Button
    Friend WithEvents btnDamperActuatorUp As System.Windows.Forms.Button
    Friend WithEvents chkListDamperActuator As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnRetrofitDown As System.Windows.Forms.Button
    Friend WithEvents btnRetrofitUp As System.Windows.Forms.Button
    Friend WithEvents chkListRetrofit As System.Windows.Forms.CheckedListBox
    Friend WithEvents tpPiping As System.Windows.Forms.TabPage
    Friend WithEvents btnPipingDown As System.Windows.Forms.Button
    Friend WithEvents btnPipingUp As System.Windows.Forms.Button
    Friend WithEvents chkListPiping As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtCustomNameWater As System.Windows.Forms.TextBox
    Friend WithEvents chkUseCustomName As System.Windows.Forms.CheckBox
    Friend WithEvents lblCustomAttributeName As System.Windows.Forms.Label
    Friend WithEvents txtCustomNameSteam As System.Windows.Forms.TextBox
    Friend WithEvents chkUseCustomNameSteam As System.Windows.Forms.CheckBox
    Friend WithEvents lblCustomAttributeNameSteam As System.Windows.Forms.Label
    Friend WithEvents txtCustomNamePressureIndependent As System.Windows.Forms.TextBox
    Friend WithEvents chkUseCustomNamePressureIndependent As System.Windows.Forms.CheckBox
    Friend WithEvents lblCustomAttributeNamePressureIndependent As System.Windows.Forms.Label
    Friend WithEvents txtCustomNameDamperActuator As System.Windows.Forms.TextBox
    Friend WithEvents chkUseCustomNameDamperActuator As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCustomNameRetrofit As System.Windows.Forms.TextBox
    Friend WithEvents chkUseCustomNameRetrofit As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCustomNamePiping As System.Windows.Forms.TextBox
    Friend WithEvents chkUseCustomNamePiping As System.Windows.Forms.CheckBox
    Friend WithEvents tpSensors As System.Windows.Forms.TabPage
    Friend WithEvents txtCustomNameSensors As System.Windows.Forms.TextBox
    Friend WithEvents chkUseCustomNameSensors As System.Windows.Forms.CheckBox
    Friend WithEvents btnSensorsDown As System.Windows.Forms.Button
    Friend WithEvents btnSensorsUp As System.Windows.Forms.Button
    Friend WithEvents chkListSensors As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblCustomAttributeNameSensors As System.Windows.Forms.Label
End Class
