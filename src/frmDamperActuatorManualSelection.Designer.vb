<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDamperActuatorManualSelection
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
    Friend WithEvents lblDamperActuator As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDamperActuatorManualSelection))
        Me.lblDamperActuator = New System.Windows.Forms.Label()
        Me.cbxDamperActuator = New System.Windows.Forms.ComboBox()
        Me.cbxTorque = New System.Windows.Forms.ComboBox()
        Me.Torque = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDamperActuator
        '
        Me.lblDamperActuator.AutoSize = True
        Me.lblDamperActuator.Location = New System.Drawing.Point(34, 26)
        Me.lblDamperActuator.Name = "lblDamperActuator"
        Me.lblDamperActuator.Size = New System.Drawing.Size(50, 13)
        Me.lblDamperActuator.TabIndex = 0
        Me.lblDamperActuator.Text = "Actuator:"
        '
        'cbxDamperActuator
        '
        Me.cbxDamperActuator.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxDamperActuator.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxDamperActuator.FormattingEnabled = True
        Me.cbxDamperActuator.Location = New System.Drawing.Point(90, 23)
        Me.cbxDamperActuator.Name = "cbxDamperActuator"
        Me.cbxDamperActuator.Size = New System.Drawing.Size(152, 21)
        Me.cbxDamperActuator.TabIndex = 1
        '
        'cbxTorque
        '
        Me.cbxTorque.DisplayMember = "DisplayText"
        Me.cbxTorque.FormattingEnabled = True
        Me.cbxTorque.Location = New System.Drawing.Point(90, 66)
        Me.cbxTorque.Name = "cbxTorque"
        Me.cbxTorque.Size = New System.Drawing.Size(205, 21)
        Me.cbxTorque.TabIndex = 3
        Me.cbxTorque.ValueMember = "ValueInteger"
        '
        'Torque
        '
        Me.Torque.AutoSize = True
        Me.Torque.Location = New System.Drawing.Point(40, 69)
        Me.Torque.Name = "Torque"
        Me.Torque.Size = New System.Drawing.Size(44, 13)
        Me.Torque.TabIndex = 2
        Me.Torque.Text = "Torque:"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(139, 108)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(220, 108)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmDamperActuatorManualSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(307, 143)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbxTorque)
        Me.Controls.Add(Me.Torque)
        Me.Controls.Add(Me.cbxDamperActuator)
        Me.Controls.Add(Me.lblDamperActuator)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDamperActuatorManualSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Damper Actuator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxDamperActuator As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTorque As System.Windows.Forms.ComboBox
    Friend WithEvents Torque As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
