<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNonStandardPipingPackage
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
    Me.btnOk = New System.Windows.Forms.Button()
    Me.lnkStandardParts = New System.Windows.Forms.LinkLabel()
    Me.lblNonStandardPiping = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    'btnOk
    '
    Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnOk.Location = New System.Drawing.Point(309, 43)
    Me.btnOk.Name = "btnOk"
    Me.btnOk.Size = New System.Drawing.Size(75, 23)
    Me.btnOk.TabIndex = 0
    Me.btnOk.Text = "OK"
    Me.btnOk.UseVisualStyleBackColor = True
    '
    'lnkStandardParts
    '
    Me.lnkStandardParts.AutoSize = True
    Me.lnkStandardParts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lnkStandardParts.Location = New System.Drawing.Point(12, 46)
    Me.lnkStandardParts.Name = "lnkStandardParts"
    Me.lnkStandardParts.Size = New System.Drawing.Size(178, 13)
    Me.lnkStandardParts.TabIndex = 81
    Me.lnkStandardParts.TabStop = True
    Me.lnkStandardParts.Text = "What is a standard piping package?"
    Me.lnkStandardParts.VisitedLinkColor = System.Drawing.Color.Blue
    '
    'lblNonStandardPiping
    '
    Me.lblNonStandardPiping.AutoSize = True
    Me.lblNonStandardPiping.Location = New System.Drawing.Point(12, 18)
    Me.lblNonStandardPiping.Name = "lblNonStandardPiping"
    Me.lblNonStandardPiping.Size = New System.Drawing.Size(360, 13)
    Me.lblNonStandardPiping.TabIndex = 82
    Me.lblNonStandardPiping.Text = "The items selected are non standard and may delay your package delivery."
    '
    'frmNonStandardPipingPackage
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(396, 78)
    Me.ControlBox = False
    Me.Controls.Add(Me.lblNonStandardPiping)
    Me.Controls.Add(Me.lnkStandardParts)
    Me.Controls.Add(Me.btnOk)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmNonStandardPipingPackage"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Non Standard Piping Package"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents btnOk As System.Windows.Forms.Button
  Friend WithEvents lnkStandardParts As System.Windows.Forms.LinkLabel
  Friend WithEvents lblNonStandardPiping As System.Windows.Forms.Label
End Class
