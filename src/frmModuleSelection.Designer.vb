<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModuleSelection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModuleSelection))
        Me.lnkValves = New System.Windows.Forms.LinkLabel()
        Me.lnkRetrofit = New System.Windows.Forms.LinkLabel()
        Me.lnkSensors = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'lnkValves
        '
        Me.lnkValves.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkValves.BackColor = System.Drawing.Color.Transparent
        Me.lnkValves.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkValves.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkValves.LinkColor = System.Drawing.Color.White
        Me.lnkValves.Location = New System.Drawing.Point(61, 418)
        Me.lnkValves.Name = "lnkValves"
        Me.lnkValves.Size = New System.Drawing.Size(240, 68)
        Me.lnkValves.TabIndex = 3
        '
        'lnkRetrofit
        '
        Me.lnkRetrofit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkRetrofit.BackColor = System.Drawing.Color.Transparent
        Me.lnkRetrofit.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRetrofit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkRetrofit.LinkColor = System.Drawing.Color.White
        Me.lnkRetrofit.Location = New System.Drawing.Point(384, 418)
        Me.lnkRetrofit.Name = "lnkRetrofit"
        Me.lnkRetrofit.Size = New System.Drawing.Size(238, 68)
        Me.lnkRetrofit.TabIndex = 4
        '
        'lnkSensors
        '
        Me.lnkSensors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkSensors.BackColor = System.Drawing.Color.Transparent
        Me.lnkSensors.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSensors.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkSensors.LinkColor = System.Drawing.Color.White
        Me.lnkSensors.Location = New System.Drawing.Point(705, 418)
        Me.lnkSensors.Name = "lnkSensors"
        Me.lnkSensors.Size = New System.Drawing.Size(238, 68)
        Me.lnkSensors.TabIndex = 5
        '
        'frmModuleSelection
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = My.Resources.Resources.ModuleSelectionSensors
        Me.ClientSize = New System.Drawing.Size(1020, 720)
        Me.Controls.Add(Me.lnkSensors)
        Me.Controls.Add(Me.lnkRetrofit)
        Me.Controls.Add(Me.lnkValves)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModuleSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Module Selection"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lnkValves As LinkLabel
    Friend WithEvents lnkRetrofit As LinkLabel
    Friend WithEvents lnkSensors As LinkLabel
End Class
