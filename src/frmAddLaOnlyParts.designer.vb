<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddLaOnlyParts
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
        Me.lblSelectPart = New System.Windows.Forms.Label()
        Me.chkLaValve = New System.Windows.Forms.CheckBox()
        Me.chkLaActuator = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSelectPart
        '
        Me.lblSelectPart.AutoSize = True
        Me.lblSelectPart.Location = New System.Drawing.Point(12, 26)
        Me.lblSelectPart.Name = "lblSelectPart"
        Me.lblSelectPart.Size = New System.Drawing.Size(144, 13)
        Me.lblSelectPart.TabIndex = 0
        Me.lblSelectPart.Text = "Select the parts to be added:"
        '
        'chkLaValve
        '
        Me.chkLaValve.AutoSize = True
        Me.chkLaValve.Location = New System.Drawing.Point(15, 55)
        Me.chkLaValve.Name = "chkLaValve"
        Me.chkLaValve.Size = New System.Drawing.Size(53, 17)
        Me.chkLaValve.TabIndex = 1
        Me.chkLaValve.Text = "Valve"
        Me.chkLaValve.UseVisualStyleBackColor = True
        '
        'chkLaActuator
        '
        Me.chkLaActuator.AutoSize = True
        Me.chkLaActuator.Location = New System.Drawing.Point(15, 78)
        Me.chkLaActuator.Name = "chkLaActuator"
        Me.chkLaActuator.Size = New System.Drawing.Size(66, 17)
        Me.chkLaActuator.TabIndex = 2
        Me.chkLaActuator.Text = "Actuator"
        Me.chkLaActuator.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(247, 116)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(166, 116)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'frmAddLaOnlyParts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 151)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.chkLaActuator)
        Me.Controls.Add(Me.chkLaValve)
        Me.Controls.Add(Me.lblSelectPart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddLaOnlyParts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Parts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSelectPart As System.Windows.Forms.Label
    Friend WithEvents chkLaValve As CheckBox
    Friend WithEvents chkLaActuator As CheckBox
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOk As Button
End Class
