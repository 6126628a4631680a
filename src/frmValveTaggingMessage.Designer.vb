<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmValveTaggingMessage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblValveTaggingMessage = New System.Windows.Forms.Label()
        Me.chkConfirmAsk = New System.Windows.Forms.CheckBox()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblValveTaggingMessage
        '
        Me.lblValveTaggingMessage.Location = New System.Drawing.Point(12, 20)
        Me.lblValveTaggingMessage.Name = "lblValveTaggingMessage"
        Me.lblValveTaggingMessage.Size = New System.Drawing.Size(305, 58)
        Me.lblValveTaggingMessage.TabIndex = 0
        Me.lblValveTaggingMessage.Text = "Valve tagging adds a $10 list charge to each valve. If valve tagging is not requi" &
    "red, reference information can be entered in the notes field. Do you want to keep" &
    " the valve tag?"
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
        'btnYes
        '
        Me.btnYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYes.Location = New System.Drawing.Point(180, 81)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(73, 23)
        Me.btnYes.TabIndex = 3
        Me.btnYes.Text = "Yes"
        Me.btnYes.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNo.Location = New System.Drawing.Point(259, 81)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(75, 23)
        Me.btnNo.TabIndex = 4
        Me.btnNo.Text = "No"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'frmValveTaggingMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 116)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.chkConfirmAsk)
        Me.Controls.Add(Me.lblValveTaggingMessage)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmValveTaggingMessage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Valve Tagging"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblValveTaggingMessage As Label
    Friend WithEvents chkConfirmAsk As CheckBox
    Friend WithEvents btnYes As Button
    Friend WithEvents btnNo As Button
End Class
