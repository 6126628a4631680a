<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactUs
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
        Me.lblContactUs = New System.Windows.Forms.Label()
        Me.lnkContactUs = New System.Windows.Forms.LinkLabel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblContactUs
        '
        Me.lblContactUs.Location = New System.Drawing.Point(12, 15)
        Me.lblContactUs.Name = "lblContactUs"
        Me.lblContactUs.Size = New System.Drawing.Size(320, 30)
        Me.lblContactUs.TabIndex = 0
        Me.lblContactUs.Text = "Our contact details are on our web site:"
        '
        'lnkContactUs
        '
        Me.lnkContactUs.AutoEllipsis = True
        Me.lnkContactUs.Location = New System.Drawing.Point(12, 50)
        Me.lnkContactUs.Name = "lnkContactUs"
        Me.lnkContactUs.Size = New System.Drawing.Size(320, 18)
        Me.lnkContactUs.TabIndex = 1
        Me.lnkContactUs.TabStop = True
        Me.lnkContactUs.Text = "Contact"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(257, 81)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmContactUs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(344, 116)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lnkContactUs)
        Me.Controls.Add(Me.lblContactUs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmContactUs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contact Us"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblContactUs As System.Windows.Forms.Label
    Friend WithEvents lnkContactUs As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
