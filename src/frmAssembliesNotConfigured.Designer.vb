<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssembliesNotConfigured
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
        Me.lblAssembliesNotConfigured = New System.Windows.Forms.Label()
        Me.txtAssembliesNotConfigured = New System.Windows.Forms.TextBox()
        Me.lblAssembliesNotConfiguredContinue = New System.Windows.Forms.Label()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblAssembliesNotConfigured
        '
        Me.lblAssembliesNotConfigured.Location = New System.Drawing.Point(12, 9)
        Me.lblAssembliesNotConfigured.Name = "lblAssembliesNotConfigured"
        Me.lblAssembliesNotConfigured.Size = New System.Drawing.Size(340, 30)
        Me.lblAssembliesNotConfigured.TabIndex = 0
        Me.lblAssembliesNotConfigured.Text = "These assemblies still need a P-code or setup code:"
        '
        'txtAssembliesNotConfigured
        '
        Me.txtAssembliesNotConfigured.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssembliesNotConfigured.Location = New System.Drawing.Point(12, 42)
        Me.txtAssembliesNotConfigured.Multiline = True
        Me.txtAssembliesNotConfigured.Name = "txtAssembliesNotConfigured"
        Me.txtAssembliesNotConfigured.ReadOnly = True
        Me.txtAssembliesNotConfigured.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAssembliesNotConfigured.Size = New System.Drawing.Size(340, 110)
        Me.txtAssembliesNotConfigured.TabIndex = 1
        '
        'lblAssembliesNotConfiguredContinue
        '
        Me.lblAssembliesNotConfiguredContinue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAssembliesNotConfiguredContinue.Location = New System.Drawing.Point(12, 160)
        Me.lblAssembliesNotConfiguredContinue.Name = "lblAssembliesNotConfiguredContinue"
        Me.lblAssembliesNotConfiguredContinue.Size = New System.Drawing.Size(340, 18)
        Me.lblAssembliesNotConfiguredContinue.TabIndex = 2
        Me.lblAssembliesNotConfiguredContinue.Text = "Continue anyway?"
        '
        'btnYes
        '
        Me.btnYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYes.Location = New System.Drawing.Point(196, 184)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(75, 23)
        Me.btnYes.TabIndex = 3
        Me.btnYes.Text = "Yes"
        Me.btnYes.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNo.Location = New System.Drawing.Point(277, 184)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(75, 23)
        Me.btnNo.TabIndex = 4
        Me.btnNo.Text = "No"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'frmAssembliesNotConfigured
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.lblAssembliesNotConfiguredContinue)
        Me.Controls.Add(Me.txtAssembliesNotConfigured)
        Me.Controls.Add(Me.lblAssembliesNotConfigured)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAssembliesNotConfigured"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Assemblies Not Configured"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAssembliesNotConfigured As System.Windows.Forms.Label
    Friend WithEvents txtAssembliesNotConfigured As System.Windows.Forms.TextBox
    Friend WithEvents lblAssembliesNotConfiguredContinue As System.Windows.Forms.Label
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents btnNo As System.Windows.Forms.Button
End Class
