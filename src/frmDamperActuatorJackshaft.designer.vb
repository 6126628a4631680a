<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDamperActuatorJackshaft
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
    Me.lblJackshaftMessage = New System.Windows.Forms.Label()
    Me.optJackshaftAssembly = New System.Windows.Forms.RadioButton()
    Me.optJackshaftAccessory = New System.Windows.Forms.RadioButton()
    Me.optJackshaftOnly = New System.Windows.Forms.RadioButton()
    Me.btnAddJackshaft = New System.Windows.Forms.Button()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.lblJackshaftDiscount = New System.Windows.Forms.Label()
    Me.lblJackshaftAssemblyNA = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    'lblJackshaftMessage
    '
    Me.lblJackshaftMessage.AutoSize = True
    Me.lblJackshaftMessage.Location = New System.Drawing.Point(12, 21)
    Me.lblJackshaftMessage.Name = "lblJackshaftMessage"
    Me.lblJackshaftMessage.Size = New System.Drawing.Size(206, 13)
    Me.lblJackshaftMessage.TabIndex = 0
    Me.lblJackshaftMessage.Text = "How do you want the Jackshaft included?"
    '
    'optJackshaftAssembly
    '
    Me.optJackshaftAssembly.AutoSize = True
    Me.optJackshaftAssembly.Location = New System.Drawing.Point(15, 48)
    Me.optJackshaftAssembly.Name = "optJackshaftAssembly"
    Me.optJackshaftAssembly.Size = New System.Drawing.Size(130, 17)
    Me.optJackshaftAssembly.TabIndex = 1
    Me.optJackshaftAssembly.TabStop = True
    Me.optJackshaftAssembly.Text = "Add As An Assembly**"
    Me.optJackshaftAssembly.UseVisualStyleBackColor = True
    '
    'optJackshaftAccessory
    '
    Me.optJackshaftAccessory.AutoSize = True
    Me.optJackshaftAccessory.Location = New System.Drawing.Point(15, 71)
    Me.optJackshaftAccessory.Name = "optJackshaftAccessory"
    Me.optJackshaftAccessory.Size = New System.Drawing.Size(127, 17)
    Me.optJackshaftAccessory.TabIndex = 2
    Me.optJackshaftAccessory.TabStop = True
    Me.optJackshaftAccessory.Text = "Add As An Accessory"
    Me.optJackshaftAccessory.UseVisualStyleBackColor = True
    '
    'optJackshaftOnly
    '
    Me.optJackshaftOnly.AutoSize = True
    Me.optJackshaftOnly.Location = New System.Drawing.Point(15, 94)
    Me.optJackshaftOnly.Name = "optJackshaftOnly"
    Me.optJackshaftOnly.Size = New System.Drawing.Size(117, 17)
    Me.optJackshaftOnly.TabIndex = 3
    Me.optJackshaftOnly.TabStop = True
    Me.optJackshaftOnly.Text = "Add Jackshaft Only"
    Me.optJackshaftOnly.UseVisualStyleBackColor = True
    '
    'btnAddJackshaft
    '
    Me.btnAddJackshaft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnAddJackshaft.Location = New System.Drawing.Point(171, 170)
    Me.btnAddJackshaft.Name = "btnAddJackshaft"
    Me.btnAddJackshaft.Size = New System.Drawing.Size(75, 23)
    Me.btnAddJackshaft.TabIndex = 4
    Me.btnAddJackshaft.Text = "Add"
    Me.btnAddJackshaft.UseVisualStyleBackColor = True
    '
    'btnCancel
    '
    Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnCancel.Location = New System.Drawing.Point(252, 170)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 5
    Me.btnCancel.Text = "Cancel"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'lblJackshaftDiscount
    '
    Me.lblJackshaftDiscount.AutoSize = True
    Me.lblJackshaftDiscount.Location = New System.Drawing.Point(15, 134)
    Me.lblJackshaftDiscount.Name = "lblJackshaftDiscount"
    Me.lblJackshaftDiscount.Size = New System.Drawing.Size(180, 13)
    Me.lblJackshaftDiscount.TabIndex = 6
    Me.lblJackshaftDiscount.Text = "** $50 discount on Jackshaft linkage"
    '
    'lblJackshaftAssemblyNA
    '
    Me.lblJackshaftAssemblyNA.AutoSize = True
    Me.lblJackshaftAssemblyNA.Location = New System.Drawing.Point(151, 52)
    Me.lblJackshaftAssemblyNA.Name = "lblJackshaftAssemblyNA"
    Me.lblJackshaftAssemblyNA.Size = New System.Drawing.Size(183, 13)
    Me.lblJackshaftAssemblyNA.TabIndex = 7
    Me.lblJackshaftAssemblyNA.Text = "(Option not available for this actuator)"
    '
    'frmDamperActuatorJackshaft
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(339, 205)
    Me.ControlBox = False
    Me.Controls.Add(Me.lblJackshaftAssemblyNA)
    Me.Controls.Add(Me.lblJackshaftDiscount)
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.btnAddJackshaft)
    Me.Controls.Add(Me.optJackshaftOnly)
    Me.Controls.Add(Me.optJackshaftAccessory)
    Me.Controls.Add(Me.optJackshaftAssembly)
    Me.Controls.Add(Me.lblJackshaftMessage)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmDamperActuatorJackshaft"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Damper Actuator Jackshaft"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents lblJackshaftMessage As System.Windows.Forms.Label
  Friend WithEvents optJackshaftAssembly As System.Windows.Forms.RadioButton
  Friend WithEvents optJackshaftAccessory As System.Windows.Forms.RadioButton
  Friend WithEvents optJackshaftOnly As System.Windows.Forms.RadioButton
  Friend WithEvents btnAddJackshaft As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents lblJackshaftDiscount As System.Windows.Forms.Label
  Friend WithEvents lblJackshaftAssemblyNA As System.Windows.Forms.Label
End Class
