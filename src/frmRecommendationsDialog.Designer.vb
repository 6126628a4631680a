<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecommendationsDialog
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
        Me.lblDamperRecommendations = New System.Windows.Forms.Label()
        Me.lblRecommendationText = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDamperRecommendations
        '
        Me.lblDamperRecommendations.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDamperRecommendations.Location = New System.Drawing.Point(19, 23)
        Me.lblDamperRecommendations.Name = "lblDamperRecommendations"
        Me.lblDamperRecommendations.Size = New System.Drawing.Size(178, 23)
        Me.lblDamperRecommendations.TabIndex = 0
        Me.lblDamperRecommendations.Text = "Recommendations"
        '
        'lblRecommendationText
        '
        Me.lblRecommendationText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecommendationText.Location = New System.Drawing.Point(19, 62)
        Me.lblRecommendationText.Name = "lblRecommendationText"
        Me.lblRecommendationText.Size = New System.Drawing.Size(477, 42)
        Me.lblRecommendationText.TabIndex = 1
        Me.lblRecommendationText.Text = "Typical Dalvirix recommendations are based on <1000 FPM. Enter the application's re" &
    "quired CFM or FPM in order to change the Damper blade torque table."
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(421, 118)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmRecommendationsDialog
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 157)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblRecommendationText)
        Me.Controls.Add(Me.lblDamperRecommendations)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimizeBox = False
        Me.Name = "frmRecommendationsDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDamperRecommendations As Label
    Friend WithEvents lblRecommendationText As Label
    Friend WithEvents btnClose As Button
End Class
