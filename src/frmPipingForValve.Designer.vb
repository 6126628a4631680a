<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPipingForValve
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
        Me.lblPipingForValve = New System.Windows.Forms.Label()
        Me.chkConfirmAsk = New System.Windows.Forms.CheckBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPipingForValve
        '
        Me.lblPipingForValve.Location = New System.Drawing.Point(12, 20)
        Me.lblPipingForValve.Name = "lblPipingForValve"
        Me.lblPipingForValve.Size = New System.Drawing.Size(305, 43)
        Me.lblPipingForValve.TabIndex = 0
        Me.lblPipingForValve.Text = "A piping package can be configured for this valve from the Piping Package column of the schedule."
        '
        'chkConfirmAsk
        '
        Me.chkConfirmAsk.AutoSize = True
        Me.chkConfirmAsk.Location = New System.Drawing.Point(12, 85)
        Me.chkConfirmAsk.Name = "chkConfirmAsk"
        Me.chkConfirmAsk.Size = New System.Drawing.Size(132, 17)
        Me.chkConfirmAsk.TabIndex = 1
        Me.chkConfirmAsk.Text = "Do not show me again"
        Me.chkConfirmAsk.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(245, 81)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'frmPipingForValve
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 116)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.chkConfirmAsk)
        Me.Controls.Add(Me.lblPipingForValve)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPipingForValve"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Piping Package"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPipingForValve As System.Windows.Forms.Label
    Friend WithEvents chkConfirmAsk As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
