<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManuallySelectSensor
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
        Me.cbxSensors = New System.Windows.Forms.ComboBox()
        Me.lblSensor = New System.Windows.Forms.Label()
        Me.cbxSensorMedium = New System.Windows.Forms.ComboBox()
        Me.lblSensorMedium = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbxSensors
        '
        Me.cbxSensors.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxSensors.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxSensors.FormattingEnabled = True
        Me.cbxSensors.Location = New System.Drawing.Point(84, 64)
        Me.cbxSensors.Name = "cbxSensors"
        Me.cbxSensors.Size = New System.Drawing.Size(154, 21)
        Me.cbxSensors.TabIndex = 7
        '
        'lblSensor
        '
        Me.lblSensor.AutoSize = True
        Me.lblSensor.Location = New System.Drawing.Point(35, 67)
        Me.lblSensor.Name = "lblSensor"
        Me.lblSensor.Size = New System.Drawing.Size(43, 13)
        Me.lblSensor.TabIndex = 6
        Me.lblSensor.Text = "Sensor:"
        '
        'cbxSensorMedium
        '
        Me.cbxSensorMedium.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxSensorMedium.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxSensorMedium.FormattingEnabled = True
        Me.cbxSensorMedium.Location = New System.Drawing.Point(84, 26)
        Me.cbxSensorMedium.Name = "cbxSensorMedium"
        Me.cbxSensorMedium.Size = New System.Drawing.Size(154, 21)
        Me.cbxSensorMedium.TabIndex = 5
        '
        'lblSensorMedium
        '
        Me.lblSensorMedium.AutoSize = True
        Me.lblSensorMedium.Location = New System.Drawing.Point(31, 29)
        Me.lblSensorMedium.Name = "lblSensorMedium"
        Me.lblSensorMedium.Size = New System.Drawing.Size(47, 13)
        Me.lblSensorMedium.TabIndex = 4
        Me.lblSensorMedium.Text = "Medium:"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(82, 106)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 8
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(163, 106)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmManuallySelectSensor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(253, 141)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cbxSensors)
        Me.Controls.Add(Me.lblSensor)
        Me.Controls.Add(Me.cbxSensorMedium)
        Me.Controls.Add(Me.lblSensorMedium)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManuallySelectSensor"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Sensor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxSensors As System.Windows.Forms.ComboBox
    Friend WithEvents lblSensor As System.Windows.Forms.Label
    Friend WithEvents cbxSensorMedium As System.Windows.Forms.ComboBox
    Friend WithEvents lblSensorMedium As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
