<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTorqueLoadingDialog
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
        Me.lblDamperTorqueLoading = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl7Typical = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDamperBladeType1 = New System.Windows.Forms.Label()
        Me.lblDamperBladeType2 = New System.Windows.Forms.Label()
        Me.lblDamperBladeType3 = New System.Windows.Forms.Label()
        Me.lblDamperBladeType4 = New System.Windows.Forms.Label()
        Me.lblDamperBladeType5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lbl5Typical = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblEnterValue3 = New System.Windows.Forms.Label()
        Me.lblEnterValue2 = New System.Windows.Forms.Label()
        Me.lblEnterValue1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDamperTorqueLoading
        '
        Me.lblDamperTorqueLoading.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDamperTorqueLoading.Location = New System.Drawing.Point(19, 23)
        Me.lblDamperTorqueLoading.Name = "lblDamperTorqueLoading"
        Me.lblDamperTorqueLoading.Size = New System.Drawing.Size(178, 23)
        Me.lblDamperTorqueLoading.TabIndex = 2
        Me.lblDamperTorqueLoading.Text = "Torque Loading"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Orange
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(191, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 19)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "< 1000 FPM"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Orange
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(295, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 19)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "1000-2500 FPM"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Orange
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(399, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 19)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "2500-3500 FPM"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl7Typical
        '
        Me.lbl7Typical.BackColor = System.Drawing.Color.White
        Me.lbl7Typical.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl7Typical.Location = New System.Drawing.Point(191, 81)
        Me.lbl7Typical.Name = "lbl7Typical"
        Me.lbl7Typical.Size = New System.Drawing.Size(100, 19)
        Me.lbl7Typical.TabIndex = 6
        Me.lbl7Typical.Text = "7 (Typical)"
        Me.lbl7Typical.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(295, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 19)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "10.5"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(399, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 19)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "14"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDamperBladeType1
        '
        Me.lblDamperBladeType1.BackColor = System.Drawing.Color.White
        Me.lblDamperBladeType1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDamperBladeType1.Location = New System.Drawing.Point(39, 81)
        Me.lblDamperBladeType1.Name = "lblDamperBladeType1"
        Me.lblDamperBladeType1.Size = New System.Drawing.Size(147, 19)
        Me.lblDamperBladeType1.TabIndex = 9
        Me.lblDamperBladeType1.Text = "Parallel blade w/ seals"
        Me.lblDamperBladeType1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDamperBladeType2
        '
        Me.lblDamperBladeType2.BackColor = System.Drawing.Color.White
        Me.lblDamperBladeType2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDamperBladeType2.Location = New System.Drawing.Point(39, 104)
        Me.lblDamperBladeType2.Name = "lblDamperBladeType2"
        Me.lblDamperBladeType2.Size = New System.Drawing.Size(147, 19)
        Me.lblDamperBladeType2.TabIndex = 10
        Me.lblDamperBladeType2.Text = "Parallel blade w/o seals"
        Me.lblDamperBladeType2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDamperBladeType3
        '
        Me.lblDamperBladeType3.BackColor = System.Drawing.Color.White
        Me.lblDamperBladeType3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDamperBladeType3.Location = New System.Drawing.Point(39, 127)
        Me.lblDamperBladeType3.Name = "lblDamperBladeType3"
        Me.lblDamperBladeType3.Size = New System.Drawing.Size(147, 19)
        Me.lblDamperBladeType3.TabIndex = 11
        Me.lblDamperBladeType3.Text = "Opposed blade w/ seals"
        Me.lblDamperBladeType3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDamperBladeType4
        '
        Me.lblDamperBladeType4.BackColor = System.Drawing.Color.White
        Me.lblDamperBladeType4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDamperBladeType4.Location = New System.Drawing.Point(39, 150)
        Me.lblDamperBladeType4.Name = "lblDamperBladeType4"
        Me.lblDamperBladeType4.Size = New System.Drawing.Size(147, 19)
        Me.lblDamperBladeType4.TabIndex = 12
        Me.lblDamperBladeType4.Text = "Opposed blade w/o seals"
        Me.lblDamperBladeType4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDamperBladeType5
        '
        Me.lblDamperBladeType5.BackColor = System.Drawing.Color.White
        Me.lblDamperBladeType5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDamperBladeType5.Location = New System.Drawing.Point(39, 173)
        Me.lblDamperBladeType5.Name = "lblDamperBladeType5"
        Me.lblDamperBladeType5.Size = New System.Drawing.Size(147, 19)
        Me.lblDamperBladeType5.TabIndex = 13
        Me.lblDamperBladeType5.Text = "Manufacturer's specification"
        Me.lblDamperBladeType5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Location = New System.Drawing.Point(399, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 19)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "8"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Location = New System.Drawing.Point(295, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 19)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "6"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(191, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 19)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "4"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Location = New System.Drawing.Point(399, 127)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 19)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "10"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Location = New System.Drawing.Point(295, 127)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 19)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "7.5"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl5Typical
        '
        Me.lbl5Typical.BackColor = System.Drawing.Color.White
        Me.lbl5Typical.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl5Typical.Location = New System.Drawing.Point(191, 127)
        Me.lbl5Typical.Name = "lbl5Typical"
        Me.lbl5Typical.Size = New System.Drawing.Size(100, 19)
        Me.lbl5Typical.TabIndex = 17
        Me.lbl5Typical.Text = "5 (Typical)"
        Me.lbl5Typical.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Location = New System.Drawing.Point(399, 150)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 19)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "6"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Location = New System.Drawing.Point(295, 150)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 19)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "4.5"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Location = New System.Drawing.Point(191, 150)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 19)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "3"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEnterValue3
        '
        Me.lblEnterValue3.BackColor = System.Drawing.Color.White
        Me.lblEnterValue3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEnterValue3.Location = New System.Drawing.Point(399, 173)
        Me.lblEnterValue3.Name = "lblEnterValue3"
        Me.lblEnterValue3.Size = New System.Drawing.Size(100, 19)
        Me.lblEnterValue3.TabIndex = 25
        Me.lblEnterValue3.Text = "Enter value"
        Me.lblEnterValue3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEnterValue2
        '
        Me.lblEnterValue2.BackColor = System.Drawing.Color.White
        Me.lblEnterValue2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEnterValue2.Location = New System.Drawing.Point(295, 173)
        Me.lblEnterValue2.Name = "lblEnterValue2"
        Me.lblEnterValue2.Size = New System.Drawing.Size(100, 19)
        Me.lblEnterValue2.TabIndex = 24
        Me.lblEnterValue2.Text = "Enter value"
        Me.lblEnterValue2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEnterValue1
        '
        Me.lblEnterValue1.BackColor = System.Drawing.Color.White
        Me.lblEnterValue1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEnterValue1.Location = New System.Drawing.Point(191, 173)
        Me.lblEnterValue1.Name = "lblEnterValue1"
        Me.lblEnterValue1.Size = New System.Drawing.Size(100, 19)
        Me.lblEnterValue1.TabIndex = 23
        Me.lblEnterValue1.Text = "Enter value"
        Me.lblEnterValue1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(421, 219)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 26
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmTorqueLoadingDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 253)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblEnterValue3)
        Me.Controls.Add(Me.lblEnterValue2)
        Me.Controls.Add(Me.lblEnterValue1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lbl5Typical)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblDamperBladeType5)
        Me.Controls.Add(Me.lblDamperBladeType4)
        Me.Controls.Add(Me.lblDamperBladeType3)
        Me.Controls.Add(Me.lblDamperBladeType2)
        Me.Controls.Add(Me.lblDamperBladeType1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbl7Typical)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblDamperTorqueLoading)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTorqueLoadingDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDamperTorqueLoading As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lbl7Typical As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblDamperBladeType1 As Label
    Friend WithEvents lblDamperBladeType2 As Label
    Friend WithEvents lblDamperBladeType3 As Label
    Friend WithEvents lblDamperBladeType4 As Label
    Friend WithEvents lblDamperBladeType5 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents lbl5Typical As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents lblEnterValue3 As Label
    Friend WithEvents lblEnterValue2 As Label
    Friend WithEvents lblEnterValue1 As Label
    Friend WithEvents btnClose As Button
End Class
