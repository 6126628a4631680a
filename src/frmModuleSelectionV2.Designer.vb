<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModuleSelectionV2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModuleSelectionV2))
        Me.lnkDamperActuators = New System.Windows.Forms.LinkLabel()
        Me.lnkPipingPackage = New System.Windows.Forms.LinkLabel()
        Me.lnkValves = New System.Windows.Forms.LinkLabel()
        Me.lnkRetrofit = New System.Windows.Forms.LinkLabel()
        Me.lnkDalvirixWebsite = New System.Windows.Forms.LinkLabel()
        Me.lnkPivEnergyModeling = New System.Windows.Forms.LinkLabel()
        Me.lblPipingModule = New System.Windows.Forms.Label()
        Me.lblDamperModule = New System.Windows.Forms.Label()
        Me.lblValveModule = New System.Windows.Forms.Label()
        Me.lblRetrofitModule = New System.Windows.Forms.Label()
        Me.lblExportBuilder = New System.Windows.Forms.Label()
        Me.lblQuickQuoteModule = New System.Windows.Forms.Label()
        Me.lblSensorModule = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lnkDamperActuators
        '
        Me.lnkDamperActuators.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkDamperActuators.AutoSize = True
        Me.lnkDamperActuators.BackColor = System.Drawing.Color.Transparent
        Me.lnkDamperActuators.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDamperActuators.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkDamperActuators.LinkColor = System.Drawing.Color.White
        Me.lnkDamperActuators.Location = New System.Drawing.Point(83, 655)
        Me.lnkDamperActuators.Name = "lnkDamperActuators"
        Me.lnkDamperActuators.Size = New System.Drawing.Size(249, 31)
        Me.lnkDamperActuators.TabIndex = 0
        Me.lnkDamperActuators.TabStop = True
        Me.lnkDamperActuators.Text = "Damper Actuators"
        Me.lnkDamperActuators.Visible = False
        '
        'lnkPipingPackage
        '
        Me.lnkPipingPackage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkPipingPackage.AutoSize = True
        Me.lnkPipingPackage.BackColor = System.Drawing.Color.Transparent
        Me.lnkPipingPackage.Enabled = False
        Me.lnkPipingPackage.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPipingPackage.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkPipingPackage.LinkColor = System.Drawing.Color.White
        Me.lnkPipingPackage.Location = New System.Drawing.Point(83, 686)
        Me.lnkPipingPackage.Name = "lnkPipingPackage"
        Me.lnkPipingPackage.Size = New System.Drawing.Size(216, 31)
        Me.lnkPipingPackage.TabIndex = 2
        Me.lnkPipingPackage.TabStop = True
        Me.lnkPipingPackage.Text = "Piping Package"
        Me.lnkPipingPackage.Visible = False
        '
        'lnkValves
        '
        Me.lnkValves.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkValves.AutoSize = True
        Me.lnkValves.BackColor = System.Drawing.Color.Transparent
        Me.lnkValves.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkValves.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkValves.LinkColor = System.Drawing.Color.White
        Me.lnkValves.Location = New System.Drawing.Point(580, 655)
        Me.lnkValves.Name = "lnkValves"
        Me.lnkValves.Size = New System.Drawing.Size(102, 31)
        Me.lnkValves.TabIndex = 3
        Me.lnkValves.TabStop = True
        Me.lnkValves.Text = "Valves"
        Me.lnkValves.Visible = False
        '
        'lnkRetrofit
        '
        Me.lnkRetrofit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkRetrofit.AutoSize = True
        Me.lnkRetrofit.BackColor = System.Drawing.Color.Transparent
        Me.lnkRetrofit.Enabled = False
        Me.lnkRetrofit.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRetrofit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkRetrofit.LinkColor = System.Drawing.Color.White
        Me.lnkRetrofit.Location = New System.Drawing.Point(437, 667)
        Me.lnkRetrofit.Name = "lnkRetrofit"
        Me.lnkRetrofit.Size = New System.Drawing.Size(111, 31)
        Me.lnkRetrofit.TabIndex = 4
        Me.lnkRetrofit.TabStop = True
        Me.lnkRetrofit.Text = "Retrofit"
        Me.lnkRetrofit.Visible = False
        '
        'lnkDalvirixWebsite
        '
        Me.lnkDalvirixWebsite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkDalvirixWebsite.AutoSize = True
        Me.lnkDalvirixWebsite.BackColor = System.Drawing.Color.Transparent
        Me.lnkDalvirixWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDalvirixWebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkDalvirixWebsite.LinkColor = System.Drawing.Color.White
        Me.lnkDalvirixWebsite.Location = New System.Drawing.Point(623, 686)
        Me.lnkDalvirixWebsite.Name = "lnkDalvirixWebsite"
        Me.lnkDalvirixWebsite.Size = New System.Drawing.Size(213, 29)
        Me.lnkDalvirixWebsite.TabIndex = 5
        Me.lnkDalvirixWebsite.TabStop = True
        Me.lnkDalvirixWebsite.Text = "www.vendor.example"
        Me.lnkDalvirixWebsite.Visible = False
        '
        'lnkPivEnergyModeling
        '
        Me.lnkPivEnergyModeling.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkPivEnergyModeling.AutoSize = True
        Me.lnkPivEnergyModeling.BackColor = System.Drawing.Color.Transparent
        Me.lnkPivEnergyModeling.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPivEnergyModeling.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkPivEnergyModeling.LinkColor = System.Drawing.Color.White
        Me.lnkPivEnergyModeling.Location = New System.Drawing.Point(221, 611)
        Me.lnkPivEnergyModeling.Name = "lnkPivEnergyModeling"
        Me.lnkPivEnergyModeling.Size = New System.Drawing.Size(286, 31)
        Me.lnkPivEnergyModeling.TabIndex = 6
        Me.lnkPivEnergyModeling.TabStop = True
        Me.lnkPivEnergyModeling.Text = "PIV Energy Modeling"
        Me.lnkPivEnergyModeling.Visible = False
        '
        'lblPipingModule
        '
        Me.lblPipingModule.BackColor = System.Drawing.Color.Transparent
        Me.lblPipingModule.ForeColor = System.Drawing.Color.Transparent
        Me.lblPipingModule.Location = New System.Drawing.Point(62, 538)
        Me.lblPipingModule.Name = "lblPipingModule"
        Me.lblPipingModule.Size = New System.Drawing.Size(236, 70)
        Me.lblPipingModule.TabIndex = 13
        '
        'lblDamperModule
        '
        Me.lblDamperModule.BackColor = System.Drawing.Color.Transparent
        Me.lblDamperModule.ForeColor = System.Drawing.Color.Transparent
        Me.lblDamperModule.Location = New System.Drawing.Point(62, 308)
        Me.lblDamperModule.Name = "lblDamperModule"
        Me.lblDamperModule.Size = New System.Drawing.Size(236, 70)
        Me.lblDamperModule.TabIndex = 13
        '
        'lblValveModule
        '
        Me.lblValveModule.BackColor = System.Drawing.Color.Transparent
        Me.lblValveModule.ForeColor = System.Drawing.Color.Transparent
        Me.lblValveModule.Location = New System.Drawing.Point(382, 308)
        Me.lblValveModule.Name = "lblValveModule"
        Me.lblValveModule.Size = New System.Drawing.Size(236, 70)
        Me.lblValveModule.TabIndex = 13
        '
        'lblRetrofitModule
        '
        Me.lblRetrofitModule.BackColor = System.Drawing.Color.Transparent
        Me.lblRetrofitModule.ForeColor = System.Drawing.Color.Transparent
        Me.lblRetrofitModule.Location = New System.Drawing.Point(707, 308)
        Me.lblRetrofitModule.Name = "lblRetrofitModule"
        Me.lblRetrofitModule.Size = New System.Drawing.Size(236, 70)
        Me.lblRetrofitModule.TabIndex = 13
        '
        'lblExportBuilder
        '
        Me.lblExportBuilder.BackColor = System.Drawing.Color.Transparent
        Me.lblExportBuilder.ForeColor = System.Drawing.Color.Transparent
        Me.lblExportBuilder.Location = New System.Drawing.Point(707, 538)
        Me.lblExportBuilder.Name = "lblExportBuilder"
        Me.lblExportBuilder.Size = New System.Drawing.Size(236, 70)
        Me.lblExportBuilder.TabIndex = 13
        '
        'lblQuickQuoteModule
        '
        Me.lblQuickQuoteModule.BackColor = System.Drawing.Color.Transparent
        Me.lblQuickQuoteModule.ForeColor = System.Drawing.Color.Transparent
        Me.lblQuickQuoteModule.Location = New System.Drawing.Point(382, 538)
        Me.lblQuickQuoteModule.Name = "lblQuickQuoteModule"
        Me.lblQuickQuoteModule.Size = New System.Drawing.Size(236, 70)
        Me.lblQuickQuoteModule.TabIndex = 13
        '
        'lblSensorModule
        '
        Me.lblSensorModule.BackColor = System.Drawing.Color.Transparent
        Me.lblSensorModule.ForeColor = System.Drawing.Color.Transparent
        Me.lblSensorModule.Location = New System.Drawing.Point(711, 594)
        Me.lblSensorModule.Name = "lblSensorModule"
        Me.lblSensorModule.Size = New System.Drawing.Size(236, 70)
        Me.lblSensorModule.TabIndex = 13
        '
        'frmModuleSelectionV2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = My.Resources.Resources.ScreenSelectionV4
        Me.ClientSize = New System.Drawing.Size(1020, 720)
        Me.Controls.Add(Me.lblQuickQuoteModule)
        Me.Controls.Add(Me.lblSensorModule)
        Me.Controls.Add(Me.lblExportBuilder)
        Me.Controls.Add(Me.lblRetrofitModule)
        Me.Controls.Add(Me.lblValveModule)
        Me.Controls.Add(Me.lblDamperModule)
        Me.Controls.Add(Me.lblPipingModule)
        Me.Controls.Add(Me.lnkPivEnergyModeling)
        Me.Controls.Add(Me.lnkDalvirixWebsite)
        Me.Controls.Add(Me.lnkRetrofit)
        Me.Controls.Add(Me.lnkValves)
        Me.Controls.Add(Me.lnkPipingPackage)
        Me.Controls.Add(Me.lnkDamperActuators)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModuleSelectionV2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Module Selection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkDamperActuators As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPipingPackage As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkValves As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRetrofit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDalvirixWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPivEnergyModeling As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPipingModule As System.Windows.Forms.Label
    Friend WithEvents lblDamperModule As System.Windows.Forms.Label
    Friend WithEvents lblValveModule As System.Windows.Forms.Label
    Friend WithEvents lblRetrofitModule As System.Windows.Forms.Label
    Friend WithEvents lblExportBuilder As System.Windows.Forms.Label
    Friend WithEvents lblQuickQuoteModule As System.Windows.Forms.Label
    Friend WithEvents lblSensorModule As System.Windows.Forms.Label
End Class
