<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAssemblyMounting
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
        Me.lblAssemblyMountingOption = New System.Windows.Forms.Label()
        Me.btnMounted = New System.Windows.Forms.Button()
        Me.btnCompounded = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblAssemblyMountingOption
        '
        Me.lblAssemblyMountingOption.Location = New System.Drawing.Point(12, 20)
        Me.lblAssemblyMountingOption.Name = "lblAssemblyMountingOption"
        Me.lblAssemblyMountingOption.Size = New System.Drawing.Size(305, 47)
        Me.lblAssemblyMountingOption.TabIndex = 0
        Me.lblAssemblyMountingOption.Text = "The selected valve and assembly combination is available as mounted or compounded" &
    ". Select the type to be added to the schedule."
        '
        'btnMounted
        '
        Me.btnMounted.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMounted.Location = New System.Drawing.Point(72, 75)
        Me.btnMounted.Name = "btnMounted"
        Me.btnMounted.Size = New System.Drawing.Size(100, 23)
        Me.btnMounted.TabIndex = 3
        Me.btnMounted.Text = "Mounted"
        Me.btnMounted.UseVisualStyleBackColor = True
        '
        'btnCompounded
        '
        Me.btnCompounded.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCompounded.Location = New System.Drawing.Point(178, 75)
        Me.btnCompounded.Name = "btnCompounded"
        Me.btnCompounded.Size = New System.Drawing.Size(100, 23)
        Me.btnCompounded.TabIndex = 4
        Me.btnCompounded.Text = "Compounded"
        Me.btnCompounded.UseVisualStyleBackColor = True
        '
        'frmAssemblyMounting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 110)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCompounded)
        Me.Controls.Add(Me.btnMounted)
        Me.Controls.Add(Me.lblAssemblyMountingOption)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAssemblyMounting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Assembly Option"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblAssemblyMountingOption As Label
    Friend WithEvents btnMounted As Button
    Friend WithEvents btnCompounded As Button
End Class
