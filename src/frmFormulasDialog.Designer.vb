<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormulasDialog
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
        Me.lblDamperFormulas = New System.Windows.Forms.Label()
        Me.lblFormulaArea = New System.Windows.Forms.Label()
        Me.lblFormulaRoundArea = New System.Windows.Forms.Label()
        Me.lblFormulaVelocity = New System.Windows.Forms.Label()
        Me.lblFormulaTorque = New System.Windows.Forms.Label()
        Me.lblFormulaVelocityFactor = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDamperFormulas
        '
        Me.lblDamperFormulas.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDamperFormulas.Location = New System.Drawing.Point(19, 23)
        Me.lblDamperFormulas.Name = "lblDamperFormulas"
        Me.lblDamperFormulas.Size = New System.Drawing.Size(470, 23)
        Me.lblDamperFormulas.TabIndex = 0
        Me.lblDamperFormulas.Text = "Formulas"
        '
        'lblFormulaArea
        '
        Me.lblFormulaArea.Location = New System.Drawing.Point(19, 57)
        Me.lblFormulaArea.Name = "lblFormulaArea"
        Me.lblFormulaArea.Size = New System.Drawing.Size(470, 19)
        Me.lblFormulaArea.TabIndex = 1
        Me.lblFormulaArea.Text = "Area (sq ft) = Height (in) x Width (in) / 144"
        '
        'lblFormulaRoundArea
        '
        Me.lblFormulaRoundArea.Location = New System.Drawing.Point(19, 81)
        Me.lblFormulaRoundArea.Name = "lblFormulaRoundArea"
        Me.lblFormulaRoundArea.Size = New System.Drawing.Size(470, 19)
        Me.lblFormulaRoundArea.TabIndex = 2
        Me.lblFormulaRoundArea.Text = "Round damper area (sq ft) = 3.1416 x (Diameter (in) / 2)^2 / 144"
        '
        'lblFormulaVelocity
        '
        Me.lblFormulaVelocity.Location = New System.Drawing.Point(19, 105)
        Me.lblFormulaVelocity.Name = "lblFormulaVelocity"
        Me.lblFormulaVelocity.Size = New System.Drawing.Size(470, 19)
        Me.lblFormulaVelocity.TabIndex = 3
        Me.lblFormulaVelocity.Text = "Velocity (FPM) = Airflow (CFM) / Area (sq ft)"
        '
        'lblFormulaTorque
        '
        Me.lblFormulaTorque.Location = New System.Drawing.Point(19, 129)
        Me.lblFormulaTorque.Name = "lblFormulaTorque"
        Me.lblFormulaTorque.Size = New System.Drawing.Size(470, 19)
        Me.lblFormulaTorque.TabIndex = 4
        Me.lblFormulaTorque.Text = "Required torque (in-lb) = Area (sq ft) x Torque loading (in-lb/sq ft) x Velocity factor"
        '
        'lblFormulaVelocityFactor
        '
        Me.lblFormulaVelocityFactor.Location = New System.Drawing.Point(19, 153)
        Me.lblFormulaVelocityFactor.Name = "lblFormulaVelocityFactor"
        Me.lblFormulaVelocityFactor.Size = New System.Drawing.Size(470, 19)
        Me.lblFormulaVelocityFactor.TabIndex = 5
        Me.lblFormulaVelocityFactor.Text = "Velocity factor: 1.0 below 1000 FPM, 1.5 up to 2500 FPM, 2.0 above"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(414, 189)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmFormulasDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 224)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblFormulaVelocityFactor)
        Me.Controls.Add(Me.lblFormulaTorque)
        Me.Controls.Add(Me.lblFormulaVelocity)
        Me.Controls.Add(Me.lblFormulaRoundArea)
        Me.Controls.Add(Me.lblFormulaArea)
        Me.Controls.Add(Me.lblDamperFormulas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmFormulasDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDamperFormulas As System.Windows.Forms.Label
    Friend WithEvents lblFormulaArea As System.Windows.Forms.Label
    Friend WithEvents lblFormulaRoundArea As System.Windows.Forms.Label
    Friend WithEvents lblFormulaVelocity As System.Windows.Forms.Label
    Friend WithEvents lblFormulaTorque As System.Windows.Forms.Label
    Friend WithEvents lblFormulaVelocityFactor As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
