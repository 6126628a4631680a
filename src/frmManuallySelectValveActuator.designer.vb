<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManuallySelectValveActuator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManuallySelectValveActuator))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblRetrofitValve = New System.Windows.Forms.Label()
        Me.cbxValves = New System.Windows.Forms.ComboBox()
        Me.cbxActuators = New System.Windows.Forms.ComboBox()
        Me.dgcRetrofitActuator = New System.Windows.Forms.Label()
        Me.lblApplication = New System.Windows.Forms.Label()
        Me.cbxMedium = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(195, 131)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(114, 131)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'lblRetrofitValve
        '
        Me.lblRetrofitValve.AutoSize = True
        Me.lblRetrofitValve.Location = New System.Drawing.Point(47, 15)
        Me.lblRetrofitValve.Name = "lblRetrofitValve"
        Me.lblRetrofitValve.Size = New System.Drawing.Size(37, 13)
        Me.lblRetrofitValve.TabIndex = 0
        Me.lblRetrofitValve.Text = "Valve:"
        '
        'cbxValves
        '
        Me.cbxValves.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxValves.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxValves.FormattingEnabled = True
        Me.cbxValves.Location = New System.Drawing.Point(90, 12)
        Me.cbxValves.Name = "cbxValves"
        Me.cbxValves.Size = New System.Drawing.Size(154, 21)
        Me.cbxValves.TabIndex = 1
        '
        'cbxActuators
        '
        Me.cbxActuators.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxActuators.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxActuators.FormattingEnabled = True
        Me.cbxActuators.Location = New System.Drawing.Point(90, 50)
        Me.cbxActuators.Name = "cbxActuators"
        Me.cbxActuators.Size = New System.Drawing.Size(154, 21)
        Me.cbxActuators.TabIndex = 3
        '
        'dgcRetrofitActuator
        '
        Me.dgcRetrofitActuator.AutoSize = True
        Me.dgcRetrofitActuator.Location = New System.Drawing.Point(34, 53)
        Me.dgcRetrofitActuator.Name = "dgcRetrofitActuator"
        Me.dgcRetrofitActuator.Size = New System.Drawing.Size(50, 13)
        Me.dgcRetrofitActuator.TabIndex = 2
        Me.dgcRetrofitActuator.Text = "Actuator:"
        '
        'lblApplication
        '
        Me.lblApplication.AutoSize = True
        Me.lblApplication.Location = New System.Drawing.Point(22, 91)
        Me.lblApplication.Name = "lblApplication"
        Me.lblApplication.Size = New System.Drawing.Size(62, 13)
        Me.lblApplication.TabIndex = 4
        Me.lblApplication.Text = "Application:"
        '
        'cbxMedium
        '
        Me.cbxMedium.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxMedium.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxMedium.FormattingEnabled = True
        Me.cbxMedium.Location = New System.Drawing.Point(90, 88)
        Me.cbxMedium.Name = "cbxMedium"
        Me.cbxMedium.Size = New System.Drawing.Size(154, 21)
        Me.cbxMedium.TabIndex = 5
        '
        'frmManuallySelectValveActuator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(282, 166)
        Me.Controls.Add(Me.cbxMedium)
        Me.Controls.Add(Me.lblApplication)
        Me.Controls.Add(Me.cbxActuators)
        Me.Controls.Add(Me.dgcRetrofitActuator)
        Me.Controls.Add(Me.cbxValves)
        Me.Controls.Add(Me.lblRetrofitValve)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManuallySelectValveActuator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Valve Assembly"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblRetrofitValve As System.Windows.Forms.Label
    Friend WithEvents cbxValves As System.Windows.Forms.ComboBox
    Friend WithEvents cbxActuators As System.Windows.Forms.ComboBox
    Friend WithEvents dgcRetrofitActuator As System.Windows.Forms.Label
    Friend WithEvents lblApplication As Label
    Friend WithEvents cbxMedium As ComboBox
End Class
