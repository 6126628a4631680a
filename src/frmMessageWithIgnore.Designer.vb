<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageWithIgnore
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblConfirmMessage = New System.Windows.Forms.Label()
        Me.chkConfirmAsk = New System.Windows.Forms.CheckBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblConfirmMessage
        '
        Me.lblConfirmMessage.Location = New System.Drawing.Point(12, 20)
        Me.lblConfirmMessage.Name = "lblConfirmMessage"
        Me.lblConfirmMessage.Size = New System.Drawing.Size(281, 43)
        Me.lblConfirmMessage.TabIndex = 0
        Me.lblConfirmMessage.Text = "The selected valve does not have a characterizing disc. It is not recommended for" & _
    " modulating applications."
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
        Me.btnOk.Location = New System.Drawing.Point(166, 81)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(73, 23)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "Continue"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(245, 81)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmMessageWithIgnore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 116)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.chkConfirmAsk)
        Me.Controls.Add(Me.lblConfirmMessage)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMessageWithIgnore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Warning"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblConfirmMessage As System.Windows.Forms.Label
    Friend WithEvents chkConfirmAsk As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
