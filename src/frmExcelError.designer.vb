<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExcelError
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
    Friend WithEvents btnOk As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnDetails = New System.Windows.Forms.Button
        Me.lblNoExcelMessage = New System.Windows.Forms.Label
        Me.lblErrorDetails = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(453, 62)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnDetails
        '
        Me.btnDetails.Location = New System.Drawing.Point(12, 62)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.Size = New System.Drawing.Size(75, 23)
        Me.btnDetails.TabIndex = 1
        Me.btnDetails.Text = "Details >>"
        Me.btnDetails.UseVisualStyleBackColor = True
        '
        'lblNoExcelMessage
        '
        Me.lblNoExcelMessage.Location = New System.Drawing.Point(12, 18)
        Me.lblNoExcelMessage.Name = "lblNoExcelMessage"
        Me.lblNoExcelMessage.Size = New System.Drawing.Size(516, 32)
        Me.lblNoExcelMessage.TabIndex = 2
        Me.lblNoExcelMessage.Text = "No Excel"
        '
        'lblErrorDetails
        '
        Me.lblErrorDetails.Location = New System.Drawing.Point(9, 102)
        Me.lblErrorDetails.Name = "lblErrorDetails"
        Me.lblErrorDetails.Size = New System.Drawing.Size(519, 23)
        Me.lblErrorDetails.TabIndex = 3
        Me.lblErrorDetails.Text = "Err Details"
        '
        'frmExcelError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 157)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblErrorDetails)
        Me.Controls.Add(Me.lblNoExcelMessage)
        Me.Controls.Add(Me.btnDetails)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExcelError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvirix SelectPro"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDetails As System.Windows.Forms.Button
    Friend WithEvents lblNoExcelMessage As System.Windows.Forms.Label
    Friend WithEvents lblErrorDetails As System.Windows.Forms.Label
End Class
