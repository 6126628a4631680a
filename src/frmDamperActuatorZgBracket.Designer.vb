<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDamperActuatorZgBracket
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
        Me.lblZgBracket = New System.Windows.Forms.Label()
        Me.chkConfirmAsk = New System.Windows.Forms.CheckBox()
        Me.btnContinue = New System.Windows.Forms.Button()
        Me.chkAddZg102 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblZgBracket
        '
        Me.lblZgBracket.Location = New System.Drawing.Point(9, 27)
        Me.lblZgBracket.Name = "lblZgBracket"
        Me.lblZgBracket.Size = New System.Drawing.Size(395, 37)
        Me.lblZgBracket.TabIndex = 0
        Me.lblZgBracket.Text = "The ZG-102 is used when tandem mounting two actuators together. Please verify to s" & _
    "ee if it applies to your installation." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkConfirmAsk
        '
        Me.chkConfirmAsk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkConfirmAsk.AutoSize = True
        Me.chkConfirmAsk.Location = New System.Drawing.Point(12, 80)
        Me.chkConfirmAsk.Name = "chkConfirmAsk"
        Me.chkConfirmAsk.Size = New System.Drawing.Size(132, 17)
        Me.chkConfirmAsk.TabIndex = 1
        Me.chkConfirmAsk.Text = "Do not show me again"
        Me.chkConfirmAsk.UseVisualStyleBackColor = True
        '
        'btnContinue
        '
        Me.btnContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContinue.Location = New System.Drawing.Point(331, 76)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(73, 23)
        Me.btnContinue.TabIndex = 3
        Me.btnContinue.Text = "Continue"
        Me.btnContinue.UseVisualStyleBackColor = True
        '
        'chkAddZg102
        '
        Me.chkAddZg102.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAddZg102.AutoSize = True
        Me.chkAddZg102.Location = New System.Drawing.Point(150, 80)
        Me.chkAddZg102.Name = "chkAddZg102"
        Me.chkAddZg102.Size = New System.Drawing.Size(173, 17)
        Me.chkAddZg102.TabIndex = 6
        Me.chkAddZg102.Text = "Add a ZG-102 as an accessory"
        Me.chkAddZg102.UseVisualStyleBackColor = True
        '
        'frmDamperActuatorZgBracket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 111)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkAddZg102)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.chkConfirmAsk)
        Me.Controls.Add(Me.lblZgBracket)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDamperActuatorZgBracket"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZG-102 Bracket"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblZgBracket As System.Windows.Forms.Label
    Friend WithEvents chkConfirmAsk As System.Windows.Forms.CheckBox
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents chkAddZg102 As System.Windows.Forms.CheckBox
End Class
