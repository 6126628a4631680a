<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectUnits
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
        Me.grpFlowUnits = New System.Windows.Forms.GroupBox
        Me.optLitersPerMinute = New System.Windows.Forms.RadioButton
        Me.optLitersPerHour = New System.Windows.Forms.RadioButton
        Me.optLitersPerSecond = New System.Windows.Forms.RadioButton
        Me.optMetersCubed = New System.Windows.Forms.RadioButton
        Me.grpPressureUnits = New System.Windows.Forms.GroupBox
        Me.optBar = New System.Windows.Forms.RadioButton
        Me.optKpa = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.optKvsM3h = New System.Windows.Forms.RadioButton
        Me.optSameAsFlowUnits = New System.Windows.Forms.RadioButton
        Me.grpKvs = New System.Windows.Forms.GroupBox
        Me.grpFlowUnits.SuspendLayout()
        Me.grpPressureUnits.SuspendLayout()
        Me.grpKvs.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpFlowUnits
        '
        Me.grpFlowUnits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFlowUnits.Controls.Add(Me.optLitersPerMinute)
        Me.grpFlowUnits.Controls.Add(Me.optLitersPerHour)
        Me.grpFlowUnits.Controls.Add(Me.optLitersPerSecond)
        Me.grpFlowUnits.Controls.Add(Me.optMetersCubed)
        Me.grpFlowUnits.Location = New System.Drawing.Point(12, 12)
        Me.grpFlowUnits.Name = "grpFlowUnits"
        Me.grpFlowUnits.Size = New System.Drawing.Size(182, 117)
        Me.grpFlowUnits.TabIndex = 0
        Me.grpFlowUnits.TabStop = False
        Me.grpFlowUnits.Text = "Flow"
        '
        'optLitersPerMinute
        '
        Me.optLitersPerMinute.AutoSize = True
        Me.optLitersPerMinute.Location = New System.Drawing.Point(6, 65)
        Me.optLitersPerMinute.Name = "optLitersPerMinute"
        Me.optLitersPerMinute.Size = New System.Drawing.Size(40, 17)
        Me.optLitersPerMinute.TabIndex = 3
        Me.optLitersPerMinute.TabStop = True
        Me.optLitersPerMinute.Text = "l/m"
        Me.optLitersPerMinute.UseVisualStyleBackColor = True
        '
        'optLitersPerHour
        '
        Me.optLitersPerHour.AutoSize = True
        Me.optLitersPerHour.Location = New System.Drawing.Point(6, 42)
        Me.optLitersPerHour.Name = "optLitersPerHour"
        Me.optLitersPerHour.Size = New System.Drawing.Size(38, 17)
        Me.optLitersPerHour.TabIndex = 2
        Me.optLitersPerHour.TabStop = True
        Me.optLitersPerHour.Text = "l/h"
        Me.optLitersPerHour.UseVisualStyleBackColor = True
        '
        'optLitersPerSecond
        '
        Me.optLitersPerSecond.AutoSize = True
        Me.optLitersPerSecond.Location = New System.Drawing.Point(6, 88)
        Me.optLitersPerSecond.Name = "optLitersPerSecond"
        Me.optLitersPerSecond.Size = New System.Drawing.Size(37, 17)
        Me.optLitersPerSecond.TabIndex = 1
        Me.optLitersPerSecond.TabStop = True
        Me.optLitersPerSecond.Text = "l/s"
        Me.optLitersPerSecond.UseVisualStyleBackColor = True
        '
        'optMetersCubed
        '
        Me.optMetersCubed.AutoSize = True
        Me.optMetersCubed.Location = New System.Drawing.Point(6, 19)
        Me.optMetersCubed.Name = "optMetersCubed"
        Me.optMetersCubed.Size = New System.Drawing.Size(50, 17)
        Me.optMetersCubed.TabIndex = 0
        Me.optMetersCubed.TabStop = True
        Me.optMetersCubed.Text = "m3/h"
        Me.optMetersCubed.UseVisualStyleBackColor = True
        '
        'grpPressureUnits
        '
        Me.grpPressureUnits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPressureUnits.Controls.Add(Me.optBar)
        Me.grpPressureUnits.Controls.Add(Me.optKpa)
        Me.grpPressureUnits.Location = New System.Drawing.Point(12, 212)
        Me.grpPressureUnits.Name = "grpPressureUnits"
        Me.grpPressureUnits.Size = New System.Drawing.Size(182, 72)
        Me.grpPressureUnits.TabIndex = 1
        Me.grpPressureUnits.TabStop = False
        Me.grpPressureUnits.Text = "Pressure"
        '
        'optBar
        '
        Me.optBar.AutoSize = True
        Me.optBar.Location = New System.Drawing.Point(6, 42)
        Me.optBar.Name = "optBar"
        Me.optBar.Size = New System.Drawing.Size(40, 17)
        Me.optBar.TabIndex = 3
        Me.optBar.TabStop = True
        Me.optBar.Text = "bar"
        Me.optBar.UseVisualStyleBackColor = True
        '
        'optKpa
        '
        Me.optKpa.AutoSize = True
        Me.optKpa.Location = New System.Drawing.Point(6, 19)
        Me.optKpa.Name = "optKpa"
        Me.optKpa.Size = New System.Drawing.Size(44, 17)
        Me.optKpa.TabIndex = 2
        Me.optKpa.TabStop = True
        Me.optKpa.Text = "kPa"
        Me.optKpa.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(38, 292)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(119, 292)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'optKvsM3h
        '
        Me.optKvsM3h.AutoSize = True
        Me.optKvsM3h.Location = New System.Drawing.Point(6, 42)
        Me.optKvsM3h.Name = "optKvsM3h"
        Me.optKvsM3h.Size = New System.Drawing.Size(50, 17)
        Me.optKvsM3h.TabIndex = 3
        Me.optKvsM3h.TabStop = True
        Me.optKvsM3h.Text = "m3/h"
        Me.optKvsM3h.UseVisualStyleBackColor = True
        '
        'optSameAsFlowUnits
        '
        Me.optSameAsFlowUnits.AutoSize = True
        Me.optSameAsFlowUnits.Location = New System.Drawing.Point(6, 19)
        Me.optSameAsFlowUnits.Name = "optSameAsFlowUnits"
        Me.optSameAsFlowUnits.Size = New System.Drawing.Size(113, 17)
        Me.optSameAsFlowUnits.TabIndex = 2
        Me.optSameAsFlowUnits.TabStop = True
        Me.optSameAsFlowUnits.Text = "Same as flow units"
        Me.optSameAsFlowUnits.UseVisualStyleBackColor = True
        '
        'grpKvs
        '
        Me.grpKvs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpKvs.Controls.Add(Me.optKvsM3h)
        Me.grpKvs.Controls.Add(Me.optSameAsFlowUnits)
        Me.grpKvs.Location = New System.Drawing.Point(12, 135)
        Me.grpKvs.Name = "grpKvs"
        Me.grpKvs.Size = New System.Drawing.Size(182, 72)
        Me.grpKvs.TabIndex = 4
        Me.grpKvs.TabStop = False
        Me.grpKvs.Text = "Kvs"
        '
        'frmSelectUnits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(206, 327)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpKvs)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpPressureUnits)
        Me.Controls.Add(Me.grpFlowUnits)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectUnits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Units"
        Me.grpFlowUnits.ResumeLayout(False)
        Me.grpFlowUnits.PerformLayout()
        Me.grpPressureUnits.ResumeLayout(False)
        Me.grpPressureUnits.PerformLayout()
        Me.grpKvs.ResumeLayout(False)
        Me.grpKvs.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpFlowUnits As System.Windows.Forms.GroupBox
    Friend WithEvents optLitersPerSecond As System.Windows.Forms.RadioButton
    Friend WithEvents optMetersCubed As System.Windows.Forms.RadioButton
    Friend WithEvents grpPressureUnits As System.Windows.Forms.GroupBox
    Friend WithEvents optBar As System.Windows.Forms.RadioButton
    Friend WithEvents optKpa As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents optLitersPerHour As System.Windows.Forms.RadioButton
    Friend WithEvents optLitersPerMinute As System.Windows.Forms.RadioButton
    Friend WithEvents optKvsM3h As System.Windows.Forms.RadioButton
    Friend WithEvents optSameAsFlowUnits As System.Windows.Forms.RadioButton
    Friend WithEvents grpKvs As System.Windows.Forms.GroupBox
End Class
