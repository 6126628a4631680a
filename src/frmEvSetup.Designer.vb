<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEvSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEvSetup))
        Me.lblEvMaxFlow = New System.Windows.Forms.Label
        Me.cbxMaxFlow = New System.Windows.Forms.ComboBox
        Me.cbxInstallPosition = New System.Windows.Forms.ComboBox
        Me.lblEvInstallPosition = New System.Windows.Forms.Label
        Me.cbxDeltaTManager = New System.Windows.Forms.ComboBox
        Me.lblEvDeltaTManager = New System.Windows.Forms.Label
        Me.cbxSetpoint = New System.Windows.Forms.ComboBox
        Me.lblEvDeltaTSetpoint = New System.Windows.Forms.Label
        Me.cbxSetup = New System.Windows.Forms.ComboBox
        Me.lblEvActuatorSetup = New System.Windows.Forms.Label
        Me.cbxSignal = New System.Windows.Forms.ComboBox
        Me.lblEvVoltage = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblEvMaxFlow
        '
        Me.lblEvMaxFlow.AutoSize = True
        Me.lblEvMaxFlow.Location = New System.Drawing.Point(57, 15)
        Me.lblEvMaxFlow.Name = "lblEvMaxFlow"
        Me.lblEvMaxFlow.Size = New System.Drawing.Size(52, 13)
        Me.lblEvMaxFlow.TabIndex = 0
        Me.lblEvMaxFlow.Text = "Max Flow"
        '
        'cbxMaxFlow
        '
        Me.cbxMaxFlow.FormattingEnabled = True
        Me.cbxMaxFlow.Location = New System.Drawing.Point(115, 12)
        Me.cbxMaxFlow.Name = "cbxMaxFlow"
        Me.cbxMaxFlow.Size = New System.Drawing.Size(121, 21)
        Me.cbxMaxFlow.TabIndex = 1
        '
        'cbxInstallPosition
        '
        Me.cbxInstallPosition.FormattingEnabled = True
        Me.cbxInstallPosition.Location = New System.Drawing.Point(115, 39)
        Me.cbxInstallPosition.Name = "cbxInstallPosition"
        Me.cbxInstallPosition.Size = New System.Drawing.Size(121, 21)
        Me.cbxInstallPosition.TabIndex = 3
        '
        'lblEvInstallPosition
        '
        Me.lblEvInstallPosition.AutoSize = True
        Me.lblEvInstallPosition.Location = New System.Drawing.Point(12, 42)
        Me.lblEvInstallPosition.Name = "lblEvInstallPosition"
        Me.lblEvInstallPosition.Size = New System.Drawing.Size(97, 13)
        Me.lblEvInstallPosition.TabIndex = 2
        Me.lblEvInstallPosition.Text = "Installation Position"
        '
        'cbxDeltaTManager
        '
        Me.cbxDeltaTManager.FormattingEnabled = True
        Me.cbxDeltaTManager.Location = New System.Drawing.Point(115, 66)
        Me.cbxDeltaTManager.Name = "cbxDeltaTManager"
        Me.cbxDeltaTManager.Size = New System.Drawing.Size(121, 21)
        Me.cbxDeltaTManager.TabIndex = 5
        '
        'lblEvDeltaTManager
        '
        Me.lblEvDeltaTManager.AutoSize = True
        Me.lblEvDeltaTManager.Location = New System.Drawing.Point(22, 69)
        Me.lblEvDeltaTManager.Name = "lblEvDeltaTManager"
        Me.lblEvDeltaTManager.Size = New System.Drawing.Size(87, 13)
        Me.lblEvDeltaTManager.TabIndex = 4
        Me.lblEvDeltaTManager.Text = "Delta T Manager"
        '
        'cbxSetpoint
        '
        Me.cbxSetpoint.FormattingEnabled = True
        Me.cbxSetpoint.Location = New System.Drawing.Point(115, 93)
        Me.cbxSetpoint.Name = "cbxSetpoint"
        Me.cbxSetpoint.Size = New System.Drawing.Size(121, 21)
        Me.cbxSetpoint.TabIndex = 7
        '
        'lblEvDeltaTSetpoint
        '
        Me.lblEvDeltaTSetpoint.AutoSize = True
        Me.lblEvDeltaTSetpoint.Location = New System.Drawing.Point(25, 96)
        Me.lblEvDeltaTSetpoint.Name = "lblEvDeltaTSetpoint"
        Me.lblEvDeltaTSetpoint.Size = New System.Drawing.Size(84, 13)
        Me.lblEvDeltaTSetpoint.TabIndex = 6
        Me.lblEvDeltaTSetpoint.Text = "Delta T Setpoint"
        '
        'cbxSetup
        '
        Me.cbxSetup.FormattingEnabled = True
        Me.cbxSetup.Location = New System.Drawing.Point(115, 120)
        Me.cbxSetup.Name = "cbxSetup"
        Me.cbxSetup.Size = New System.Drawing.Size(121, 21)
        Me.cbxSetup.TabIndex = 9
        '
        'lblEvActuatorSetup
        '
        Me.lblEvActuatorSetup.AutoSize = True
        Me.lblEvActuatorSetup.Location = New System.Drawing.Point(31, 123)
        Me.lblEvActuatorSetup.Name = "lblEvActuatorSetup"
        Me.lblEvActuatorSetup.Size = New System.Drawing.Size(78, 13)
        Me.lblEvActuatorSetup.TabIndex = 8
        Me.lblEvActuatorSetup.Text = "Actuator Setup"
        '
        'cbxSignal
        '
        Me.cbxSignal.FormattingEnabled = True
        Me.cbxSignal.Location = New System.Drawing.Point(115, 147)
        Me.cbxSignal.Name = "cbxSignal"
        Me.cbxSignal.Size = New System.Drawing.Size(247, 21)
        Me.cbxSignal.TabIndex = 11
        '
        'lblEvVoltage
        '
        Me.lblEvVoltage.AutoSize = True
        Me.lblEvVoltage.Location = New System.Drawing.Point(31, 150)
        Me.lblEvVoltage.Name = "lblEvVoltage"
        Me.lblEvVoltage.Size = New System.Drawing.Size(78, 13)
        Me.lblEvVoltage.TabIndex = 10
        Me.lblEvVoltage.Text = "Voltage"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(287, 183)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(206, 183)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 13
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'frmEvSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(374, 218)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cbxSignal)
        Me.Controls.Add(Me.lblEvVoltage)
        Me.Controls.Add(Me.cbxSetup)
        Me.Controls.Add(Me.lblEvActuatorSetup)
        Me.Controls.Add(Me.cbxSetpoint)
        Me.Controls.Add(Me.lblEvDeltaTSetpoint)
        Me.Controls.Add(Me.cbxDeltaTManager)
        Me.Controls.Add(Me.lblEvDeltaTManager)
        Me.Controls.Add(Me.cbxInstallPosition)
        Me.Controls.Add(Me.lblEvInstallPosition)
        Me.Controls.Add(Me.cbxMaxFlow)
        Me.Controls.Add(Me.lblEvMaxFlow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEvSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EV Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEvMaxFlow As System.Windows.Forms.Label
    Friend WithEvents cbxMaxFlow As System.Windows.Forms.ComboBox
    Friend WithEvents cbxInstallPosition As System.Windows.Forms.ComboBox
    Friend WithEvents lblEvInstallPosition As System.Windows.Forms.Label
    Friend WithEvents cbxDeltaTManager As System.Windows.Forms.ComboBox
    Friend WithEvents lblEvDeltaTManager As System.Windows.Forms.Label
    Friend WithEvents cbxSetpoint As System.Windows.Forms.ComboBox
    Friend WithEvents lblEvDeltaTSetpoint As System.Windows.Forms.Label
    Friend WithEvents cbxSetup As System.Windows.Forms.ComboBox
    Friend WithEvents lblEvActuatorSetup As System.Windows.Forms.Label
    Friend WithEvents cbxSignal As System.Windows.Forms.ComboBox
    Friend WithEvents lblEvVoltage As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
