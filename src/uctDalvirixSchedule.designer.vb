<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctDalvirixSchedule
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uctDalvirixSchedule))
        Me.btnSelectCustomAttributes = New System.Windows.Forms.Button()
        Me.tcSchedules = New System.Windows.Forms.TabControl()
        Me.tpWater = New System.Windows.Forms.TabPage()
        Me.tpSteam = New System.Windows.Forms.TabPage()
        Me.tpPressureIndependent = New System.Windows.Forms.TabPage()
        Me.tpDamperActuator = New System.Windows.Forms.TabPage()
        Me.tpRetrofit = New System.Windows.Forms.TabPage()
        Me.tpPiping = New System.Windows.Forms.TabPage()
        Me.tpSensors = New System.Windows.Forms.TabPage()
        Me.tpQuickQuote = New System.Windows.Forms.TabPage()
        Me.tpCombined = New System.Windows.Forms.TabPage()
        Me.txtApplicationTotal = New System.Windows.Forms.TextBox()
        Me.lblApplicationTotal = New System.Windows.Forms.Label()
        Me.txtGrandTotal = New System.Windows.Forms.TextBox()
        Me.lblGrandTotal = New System.Windows.Forms.Label()
        Me.txtApplicationLineItemTotal = New System.Windows.Forms.TextBox()
        Me.lblLineTotal = New System.Windows.Forms.Label()
        Me.cbxShowSelection = New System.Windows.Forms.ComboBox()
        Me.lblProductSchedule = New System.Windows.Forms.Label()
        Me.grpProductSchedule = New System.Windows.Forms.GroupBox()
        Me.btnMediaDownload = New System.Windows.Forms.Button()
        Me.chkMergeSchedules = New System.Windows.Forms.CheckBox()
        Me.btnPrintProject = New System.Windows.Forms.Button()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.btnSaveProject = New System.Windows.Forms.Button()
        Me.btnSendEmail = New System.Windows.Forms.Button()
        Me.dgvScheduleWater = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgvScheduleSteam = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgvSchedulePressureIndependent = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgvScheduleDamperActuator = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgvScheduleRetrofit = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgvSchedulePiping = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgvScheduleSensors = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgvScheduleQuickQuote = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgvCombined = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.tcSchedules.SuspendLayout()
        Me.tpWater.SuspendLayout()
        Me.tpSteam.SuspendLayout()
        Me.tpPressureIndependent.SuspendLayout()
        Me.tpDamperActuator.SuspendLayout()
        Me.tpRetrofit.SuspendLayout()
        Me.tpPiping.SuspendLayout()
        Me.tpSensors.SuspendLayout()
        Me.tpQuickQuote.SuspendLayout()
        Me.tpCombined.SuspendLayout()
        Me.grpProductSchedule.SuspendLayout()
        CType(Me.dgvScheduleWater, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvScheduleSteam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSchedulePressureIndependent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvScheduleDamperActuator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvScheduleRetrofit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSchedulePiping, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvScheduleSensors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvScheduleQuickQuote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCombined, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSelectCustomAttributes
        '
        Me.btnSelectCustomAttributes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectCustomAttributes.AutoSize = True
        Me.btnSelectCustomAttributes.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnSelectCustomAttributes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectCustomAttributes.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnSelectCustomAttributes.ForeColor = System.Drawing.Color.White
        Me.btnSelectCustomAttributes.Location = New System.Drawing.Point(955, 15)
        Me.btnSelectCustomAttributes.Name = "btnSelectCustomAttributes"
        Me.btnSelectCustomAttributes.Size = New System.Drawing.Size(151, 25)
        Me.btnSelectCustomAttributes.TabIndex = 22
        Me.btnSelectCustomAttributes.Text = "Select Custom Attributes..."
        Me.btnSelectCustomAttributes.UseVisualStyleBackColor = False
        '
        'tcSchedules
        '
        Me.tcSchedules.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcSchedules.Controls.Add(Me.tpWater)
        Me.tcSchedules.Controls.Add(Me.tpSteam)
        Me.tcSchedules.Controls.Add(Me.tpPressureIndependent)
        Me.tcSchedules.Controls.Add(Me.tpDamperActuator)
        Me.tcSchedules.Controls.Add(Me.tpRetrofit)
        Me.tcSchedules.Controls.Add(Me.tpPiping)
        Me.tcSchedules.Controls.Add(Me.tpSensors)
        Me.tcSchedules.Controls.Add(Me.tpQuickQuote)
        Me.tcSchedules.Controls.Add(Me.tpCombined)
        Me.tcSchedules.Location = New System.Drawing.Point(6, 46)
        Me.tcSchedules.Name = "tcSchedules"
        Me.tcSchedules.SelectedIndex = 0
        Me.tcSchedules.Size = New System.Drawing.Size(1102, 184)
        Me.tcSchedules.TabIndex = 23
        '
        'tpWater
        '
        Me.tpWater.BackColor = System.Drawing.Color.Transparent
        Me.tpWater.Controls.Add(Me.dgvScheduleWater)
        Me.tpWater.Location = New System.Drawing.Point(4, 22)
        Me.tpWater.Name = "tpWater"
        Me.tpWater.Padding = New System.Windows.Forms.Padding(3)
        Me.tpWater.Size = New System.Drawing.Size(1094, 158)
        Me.tpWater.TabIndex = 0
        Me.tpWater.Text = "Water"
        Me.tpWater.UseVisualStyleBackColor = True
        '
        'tpSteam
        '
        Me.tpSteam.Controls.Add(Me.dgvScheduleSteam)
        Me.tpSteam.Location = New System.Drawing.Point(4, 22)
        Me.tpSteam.Name = "tpSteam"
        Me.tpSteam.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSteam.Size = New System.Drawing.Size(1094, 158)
        Me.tpSteam.TabIndex = 1
        Me.tpSteam.Text = "Steam"
        Me.tpSteam.UseVisualStyleBackColor = True
        '
        'tpPressureIndependent
        '
        Me.tpPressureIndependent.Controls.Add(Me.dgvSchedulePressureIndependent)
        Me.tpPressureIndependent.Location = New System.Drawing.Point(4, 22)
        Me.tpPressureIndependent.Name = "tpPressureIndependent"
        Me.tpPressureIndependent.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPressureIndependent.Size = New System.Drawing.Size(1094, 158)
        Me.tpPressureIndependent.TabIndex = 2
        Me.tpPressureIndependent.Text = "Pressure Independent"
        Me.tpPressureIndependent.UseVisualStyleBackColor = True
        '
        'tpDamperActuator
        '
        Me.tpDamperActuator.Controls.Add(Me.dgvScheduleDamperActuator)
        Me.tpDamperActuator.Location = New System.Drawing.Point(4, 22)
        Me.tpDamperActuator.Name = "tpDamperActuator"
        Me.tpDamperActuator.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDamperActuator.Size = New System.Drawing.Size(1094, 158)
        Me.tpDamperActuator.TabIndex = 3
        Me.tpDamperActuator.Text = "Damper Actuator"
        Me.tpDamperActuator.UseVisualStyleBackColor = True
        '
        'tpRetrofit
        '
        Me.tpRetrofit.Controls.Add(Me.dgvScheduleRetrofit)
        Me.tpRetrofit.Location = New System.Drawing.Point(4, 22)
        Me.tpRetrofit.Name = "tpRetrofit"
        Me.tpRetrofit.Size = New System.Drawing.Size(1094, 158)
        Me.tpRetrofit.TabIndex = 4
        Me.tpRetrofit.Text = "Retrofit"
        Me.tpRetrofit.UseVisualStyleBackColor = True
        '
        'tpPiping
        '
        Me.tpPiping.Controls.Add(Me.dgvSchedulePiping)
        Me.tpPiping.Location = New System.Drawing.Point(4, 22)
        Me.tpPiping.Name = "tpPiping"
        Me.tpPiping.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPiping.Size = New System.Drawing.Size(1094, 158)
        Me.tpPiping.TabIndex = 5
        Me.tpPiping.Text = "Piping"
        Me.tpPiping.UseVisualStyleBackColor = True
        '
        'tpQuickQuote
        '
        Me.tpQuickQuote.Controls.Add(Me.dgvScheduleQuickQuote)
        Me.tpQuickQuote.Location = New System.Drawing.Point(4, 22)
        Me.tpQuickQuote.Name = "tpQuickQuote"
        Me.tpQuickQuote.Size = New System.Drawing.Size(1094, 158)
        Me.tpQuickQuote.TabIndex = 8
        Me.tpQuickQuote.Text = "Quick Quote"
        Me.tpQuickQuote.UseVisualStyleBackColor = True
        '
        'tpSensors
        '
        Me.tpSensors.Controls.Add(Me.dgvScheduleSensors)
        Me.tpSensors.Location = New System.Drawing.Point(4, 22)
        Me.tpSensors.Name = "tpSensors"
        Me.tpSensors.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSensors.Size = New System.Drawing.Size(1094, 158)
        Me.tpSensors.TabIndex = 7
        Me.tpSensors.Text = "Sensors"
        Me.tpSensors.UseVisualStyleBackColor = True
        '
        'tpCombined
        '
        Me.tpCombined.Controls.Add(Me.dgvCombined)
        Me.tpCombined.Location = New System.Drawing.Point(4, 22)
        Me.tpCombined.Name = "tpCombined"
        Me.tpCombined.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCombined.Size = New System.Drawing.Size(1094, 158)
        Me.tpCombined.TabIndex = 6
        Me.tpCombined.Text = "Combined"
        Me.tpCombined.UseVisualStyleBackColor = True
        Me.tpCombined.Visible = False
        '
        'txtApplicationTotal
        '
        Me.txtApplicationTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtApplicationTotal.Location = New System.Drawing.Point(816, 237)
        Me.txtApplicationTotal.Name = "txtApplicationTotal"
        Me.txtApplicationTotal.ReadOnly = True
        Me.txtApplicationTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtApplicationTotal.TabIndex = 42
        Me.txtApplicationTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblApplicationTotal
        '
        Me.lblApplicationTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblApplicationTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplicationTotal.Location = New System.Drawing.Point(528, 240)
        Me.lblApplicationTotal.Name = "lblApplicationTotal"
        Me.lblApplicationTotal.Size = New System.Drawing.Size(284, 13)
        Me.lblApplicationTotal.TabIndex = 41
        Me.lblApplicationTotal.Text = "Application Total:"
        Me.lblApplicationTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtGrandTotal
        '
        Me.txtGrandTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtGrandTotal.Location = New System.Drawing.Point(1007, 236)
        Me.txtGrandTotal.Name = "txtGrandTotal"
        Me.txtGrandTotal.ReadOnly = True
        Me.txtGrandTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtGrandTotal.TabIndex = 40
        Me.txtGrandTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGrandTotal
        '
        Me.lblGrandTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblGrandTotal.AutoSize = True
        Me.lblGrandTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrandTotal.Location = New System.Drawing.Point(927, 240)
        Me.lblGrandTotal.Name = "lblGrandTotal"
        Me.lblGrandTotal.Size = New System.Drawing.Size(74, 13)
        Me.lblGrandTotal.TabIndex = 39
        Me.lblGrandTotal.Text = "GrandTotal:"
        '
        'txtApplicationLineItemTotal
        '
        Me.txtApplicationLineItemTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtApplicationLineItemTotal.Location = New System.Drawing.Point(149, 240)
        Me.txtApplicationLineItemTotal.Name = "txtApplicationLineItemTotal"
        Me.txtApplicationLineItemTotal.ReadOnly = True
        Me.txtApplicationLineItemTotal.Size = New System.Drawing.Size(48, 20)
        Me.txtApplicationLineItemTotal.TabIndex = 47
        Me.txtApplicationLineItemTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLineTotal
        '
        Me.lblLineTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLineTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineTotal.Location = New System.Drawing.Point(7, 243)
        Me.lblLineTotal.Name = "lblLineTotal"
        Me.lblLineTotal.Size = New System.Drawing.Size(136, 13)
        Me.lblLineTotal.TabIndex = 46
        Me.lblLineTotal.Text = "Total Line Items:"
        Me.lblLineTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbxShowSelection
        '
        Me.cbxShowSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxShowSelection.FormattingEnabled = True
        Me.cbxShowSelection.Items.AddRange(New Object() {"Show Selection Criteria", "Show Price and Notes", "Show Custom Attributes"})
        Me.cbxShowSelection.Location = New System.Drawing.Point(631, 18)
        Me.cbxShowSelection.Name = "cbxShowSelection"
        Me.cbxShowSelection.Size = New System.Drawing.Size(319, 21)
        Me.cbxShowSelection.TabIndex = 48
        '
        'lblProductSchedule
        '
        Me.lblProductSchedule.AutoSize = True
        Me.lblProductSchedule.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductSchedule.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblProductSchedule.Location = New System.Drawing.Point(16, 18)
        Me.lblProductSchedule.Name = "lblProductSchedule"
        Me.lblProductSchedule.Size = New System.Drawing.Size(115, 14)
        Me.lblProductSchedule.TabIndex = 52
        Me.lblProductSchedule.Text = "Product Schedule"
        '
        'grpProductSchedule
        '
        Me.grpProductSchedule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpProductSchedule.BackColor = System.Drawing.Color.White
        Me.grpProductSchedule.Controls.Add(Me.btnMediaDownload)
        Me.grpProductSchedule.Controls.Add(Me.chkMergeSchedules)
        Me.grpProductSchedule.Controls.Add(Me.btnPrintProject)
        Me.grpProductSchedule.Controls.Add(Me.btnExportToExcel)
        Me.grpProductSchedule.Controls.Add(Me.btnSaveProject)
        Me.grpProductSchedule.Controls.Add(Me.btnSendEmail)
        Me.grpProductSchedule.Controls.Add(Me.cbxShowSelection)
        Me.grpProductSchedule.Controls.Add(Me.btnSelectCustomAttributes)
        Me.grpProductSchedule.Controls.Add(Me.lblProductSchedule)
        Me.grpProductSchedule.Controls.Add(Me.lblLineTotal)
        Me.grpProductSchedule.Controls.Add(Me.lblGrandTotal)
        Me.grpProductSchedule.Controls.Add(Me.txtApplicationLineItemTotal)
        Me.grpProductSchedule.Controls.Add(Me.tcSchedules)
        Me.grpProductSchedule.Controls.Add(Me.txtGrandTotal)
        Me.grpProductSchedule.Controls.Add(Me.lblApplicationTotal)
        Me.grpProductSchedule.Controls.Add(Me.txtApplicationTotal)
        Me.grpProductSchedule.Location = New System.Drawing.Point(3, 3)
        Me.grpProductSchedule.Name = "grpProductSchedule"
        Me.grpProductSchedule.Size = New System.Drawing.Size(1114, 330)
        Me.grpProductSchedule.TabIndex = 55
        Me.grpProductSchedule.TabStop = False
        '
        'btnMediaDownload
        '
        Me.btnMediaDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMediaDownload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMediaDownload.FlatAppearance.BorderSize = 0
        Me.btnMediaDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMediaDownload.Image = My.Resources.EN_media
        Me.btnMediaDownload.Location = New System.Drawing.Point(695, 276)
        Me.btnMediaDownload.Name = "btnMediaDownload"
        Me.btnMediaDownload.Size = New System.Drawing.Size(129, 45)
        Me.btnMediaDownload.TabIndex = 57
        Me.btnMediaDownload.UseVisualStyleBackColor = True
        '
        'chkMergeSchedules
        '
        Me.chkMergeSchedules.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMergeSchedules.AutoSize = True
        Me.chkMergeSchedules.Location = New System.Drawing.Point(484, 20)
        Me.chkMergeSchedules.Name = "chkMergeSchedules"
        Me.chkMergeSchedules.Size = New System.Drawing.Size(141, 17)
        Me.chkMergeSchedules.TabIndex = 56
        Me.chkMergeSchedules.Text = "View Merged Schedules"
        Me.chkMergeSchedules.UseVisualStyleBackColor = True
        '
        'btnPrintProject
        '
        Me.btnPrintProject.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrintProject.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPrintProject.FlatAppearance.BorderSize = 0
        Me.btnPrintProject.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintProject.Image = My.Resources.EN_print
        Me.btnPrintProject.Location = New System.Drawing.Point(490, 276)
        Me.btnPrintProject.Name = "btnPrintProject"
        Me.btnPrintProject.Size = New System.Drawing.Size(129, 45)
        Me.btnPrintProject.TabIndex = 55
        Me.btnPrintProject.UseVisualStyleBackColor = True
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExportToExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnExportToExcel.FlatAppearance.BorderSize = 0
        Me.btnExportToExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToExcel.Image = CType(resources.GetObject("btnExportToExcel.Image"), System.Drawing.Image)
        Me.btnExportToExcel.Location = New System.Drawing.Point(100, 276)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(129, 45)
        Me.btnExportToExcel.TabIndex = 52
        Me.btnExportToExcel.UseVisualStyleBackColor = True
        '
        'btnSaveProject
        '
        Me.btnSaveProject.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveProject.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSaveProject.FlatAppearance.BorderSize = 0
        Me.btnSaveProject.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveProject.Image = CType(resources.GetObject("btnSaveProject.Image"), System.Drawing.Image)
        Me.btnSaveProject.Location = New System.Drawing.Point(295, 276)
        Me.btnSaveProject.Name = "btnSaveProject"
        Me.btnSaveProject.Size = New System.Drawing.Size(129, 45)
        Me.btnSaveProject.TabIndex = 53
        Me.btnSaveProject.UseVisualStyleBackColor = True
        '
        'btnSendEmail
        '
        Me.btnSendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSendEmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSendEmail.FlatAppearance.BorderSize = 0
        Me.btnSendEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendEmail.Image = CType(resources.GetObject("btnSendEmail.Image"), System.Drawing.Image)
        Me.btnSendEmail.Location = New System.Drawing.Point(890, 276)
        Me.btnSendEmail.Name = "btnSendEmail"
        Me.btnSendEmail.Size = New System.Drawing.Size(129, 45)
        Me.btnSendEmail.TabIndex = 54
        Me.btnSendEmail.UseVisualStyleBackColor = True
        '
        'dgvScheduleWater
        '
        Me.dgvScheduleWater.AllowUserToAddRows = False
        Me.dgvScheduleWater.AllowUserToDeleteRows = False
        Me.dgvScheduleWater.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvScheduleWater.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScheduleWater.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvScheduleWater.IgnoreSelectionChanged = False
        Me.dgvScheduleWater.Location = New System.Drawing.Point(3, 3)
        Me.dgvScheduleWater.Name = "dgvScheduleWater"
        Me.dgvScheduleWater.ReadOnly = True
        Me.dgvScheduleWater.RowHeadersVisible = False
        Me.dgvScheduleWater.RowTemplate.Height = 28
        Me.dgvScheduleWater.Size = New System.Drawing.Size(1088, 152)
        Me.dgvScheduleWater.TabIndex = 0
        '
        'dgvScheduleSteam
        '
        Me.dgvScheduleSteam.AllowUserToAddRows = False
        Me.dgvScheduleSteam.AllowUserToDeleteRows = False
        Me.dgvScheduleSteam.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvScheduleSteam.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScheduleSteam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvScheduleSteam.IgnoreSelectionChanged = False
        Me.dgvScheduleSteam.Location = New System.Drawing.Point(3, 3)
        Me.dgvScheduleSteam.Name = "dgvScheduleSteam"
        Me.dgvScheduleSteam.ReadOnly = True
        Me.dgvScheduleSteam.RowHeadersVisible = False
        Me.dgvScheduleSteam.RowTemplate.Height = 28
        Me.dgvScheduleSteam.Size = New System.Drawing.Size(1088, 152)
        Me.dgvScheduleSteam.TabIndex = 23
        '
        'dgvSchedulePressureIndependent
        '
        Me.dgvSchedulePressureIndependent.AllowUserToAddRows = False
        Me.dgvSchedulePressureIndependent.AllowUserToDeleteRows = False
        Me.dgvSchedulePressureIndependent.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSchedulePressureIndependent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSchedulePressureIndependent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSchedulePressureIndependent.IgnoreSelectionChanged = False
        Me.dgvSchedulePressureIndependent.Location = New System.Drawing.Point(3, 3)
        Me.dgvSchedulePressureIndependent.Name = "dgvSchedulePressureIndependent"
        Me.dgvSchedulePressureIndependent.ReadOnly = True
        Me.dgvSchedulePressureIndependent.RowHeadersVisible = False
        Me.dgvSchedulePressureIndependent.RowTemplate.Height = 28
        Me.dgvSchedulePressureIndependent.Size = New System.Drawing.Size(1088, 152)
        Me.dgvSchedulePressureIndependent.TabIndex = 23
        '
        'dgvScheduleDamperActuator
        '
        Me.dgvScheduleDamperActuator.AllowUserToAddRows = False
        Me.dgvScheduleDamperActuator.AllowUserToDeleteRows = False
        Me.dgvScheduleDamperActuator.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvScheduleDamperActuator.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScheduleDamperActuator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvScheduleDamperActuator.IgnoreSelectionChanged = False
        Me.dgvScheduleDamperActuator.Location = New System.Drawing.Point(3, 3)
        Me.dgvScheduleDamperActuator.Name = "dgvScheduleDamperActuator"
        Me.dgvScheduleDamperActuator.ReadOnly = True
        Me.dgvScheduleDamperActuator.RowHeadersVisible = False
        Me.dgvScheduleDamperActuator.RowTemplate.Height = 28
        Me.dgvScheduleDamperActuator.Size = New System.Drawing.Size(1088, 152)
        Me.dgvScheduleDamperActuator.TabIndex = 0
        '
        'dgvScheduleRetrofit
        '
        Me.dgvScheduleRetrofit.AllowUserToAddRows = False
        Me.dgvScheduleRetrofit.AllowUserToDeleteRows = False
        Me.dgvScheduleRetrofit.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvScheduleRetrofit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScheduleRetrofit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvScheduleRetrofit.IgnoreSelectionChanged = False
        Me.dgvScheduleRetrofit.Location = New System.Drawing.Point(0, 0)
        Me.dgvScheduleRetrofit.Name = "dgvScheduleRetrofit"
        Me.dgvScheduleRetrofit.RowTemplate.Height = 28
        Me.dgvScheduleRetrofit.Size = New System.Drawing.Size(1094, 158)
        Me.dgvScheduleRetrofit.TabIndex = 0
        '
        'dgvSchedulePiping
        '
        Me.dgvSchedulePiping.AllowUserToAddRows = False
        Me.dgvSchedulePiping.AllowUserToDeleteRows = False
        Me.dgvSchedulePiping.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSchedulePiping.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSchedulePiping.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSchedulePiping.IgnoreSelectionChanged = False
        Me.dgvSchedulePiping.Location = New System.Drawing.Point(3, 3)
        Me.dgvSchedulePiping.Name = "dgvSchedulePiping"
        Me.dgvSchedulePiping.ReadOnly = True
        Me.dgvSchedulePiping.RowHeadersVisible = False
        Me.dgvSchedulePiping.RowTemplate.Height = 28
        Me.dgvSchedulePiping.Size = New System.Drawing.Size(1088, 152)
        Me.dgvSchedulePiping.TabIndex = 1
        '
        'dgvScheduleSensors
        '
        Me.dgvScheduleSensors.AllowUserToAddRows = False
        Me.dgvScheduleSensors.AllowUserToDeleteRows = False
        Me.dgvScheduleSensors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScheduleSensors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvScheduleSensors.IgnoreSelectionChanged = False
        Me.dgvScheduleSensors.Location = New System.Drawing.Point(3, 3)
        Me.dgvScheduleSensors.Name = "dgvScheduleSensors"
        Me.dgvScheduleSensors.ReadOnly = True
        Me.dgvScheduleSensors.RowTemplate.Height = 24
        Me.dgvScheduleSensors.Size = New System.Drawing.Size(1088, 152)
        Me.dgvScheduleSensors.TabIndex = 2
        '
        'dgvScheduleQuickQuote
        '
        Me.dgvScheduleQuickQuote.AllowUserToAddRows = False
        Me.dgvScheduleQuickQuote.AllowUserToDeleteRows = False
        Me.dgvScheduleQuickQuote.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvScheduleQuickQuote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScheduleQuickQuote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvScheduleQuickQuote.IgnoreSelectionChanged = False
        Me.dgvScheduleQuickQuote.Location = New System.Drawing.Point(0, 0)
        Me.dgvScheduleQuickQuote.Name = "dgvScheduleQuickQuote"
        Me.dgvScheduleQuickQuote.RowTemplate.Height = 28
        Me.dgvScheduleQuickQuote.Size = New System.Drawing.Size(1094, 158)
        Me.dgvScheduleQuickQuote.TabIndex = 0
        '
        'dgvCombined
        '
        Me.dgvCombined.AllowUserToAddRows = False
        Me.dgvCombined.AllowUserToDeleteRows = False
        Me.dgvCombined.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCombined.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCombined.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCombined.IgnoreSelectionChanged = False
        Me.dgvCombined.Location = New System.Drawing.Point(3, 3)
        Me.dgvCombined.Name = "dgvCombined"
        Me.dgvCombined.RowHeadersVisible = False
        Me.dgvCombined.RowTemplate.Height = 28
        Me.dgvCombined.Size = New System.Drawing.Size(1088, 152)
        Me.dgvCombined.TabIndex = 2
        '
        'uctDalvirixSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.grpProductSchedule)
        Me.Name = "uctDalvirixSchedule"
        Me.Size = New System.Drawing.Size(1120, 336)
        Me.tcSchedules.ResumeLayout(False)
        Me.tpWater.ResumeLayout(False)
        Me.tpSteam.ResumeLayout(False)
        Me.tpPressureIndependent.ResumeLayout(False)
        Me.tpDamperActuator.ResumeLayout(False)
        Me.tpRetrofit.ResumeLayout(False)
        Me.tpPiping.ResumeLayout(False)
        Me.tpSensors.ResumeLayout(False)
        Me.tpQuickQuote.ResumeLayout(False)
        Me.tpCombined.ResumeLayout(False)
        Me.grpProductSchedule.ResumeLayout(False)
        Me.grpProductSchedule.PerformLayout()
        CType(Me.dgvScheduleWater, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvScheduleSteam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSchedulePressureIndependent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvScheduleDamperActuator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvScheduleRetrofit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSchedulePiping, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvScheduleSensors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvScheduleQuickQuote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCombined, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSelectCustomAttributes As System.Windows.Forms.Button
    Friend WithEvents tcSchedules As System.Windows.Forms.TabControl
    Friend WithEvents tpWater As System.Windows.Forms.TabPage
    Friend WithEvents dgvScheduleWater As Aldenor.Dalvirix.DalvirixDataGridView
    Friend WithEvents tpSteam As System.Windows.Forms.TabPage
    Friend WithEvents dgvScheduleSteam As Aldenor.Dalvirix.DalvirixDataGridView
    Friend WithEvents tpPressureIndependent As System.Windows.Forms.TabPage
    Friend WithEvents dgvSchedulePressureIndependent As Aldenor.Dalvirix.DalvirixDataGridView
    Friend WithEvents txtApplicationTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblApplicationTotal As System.Windows.Forms.Label
    Friend WithEvents txtGrandTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblGrandTotal As System.Windows.Forms.Label
    Friend WithEvents tpDamperActuator As System.Windows.Forms.TabPage
    Friend WithEvents tpRetrofit As System.Windows.Forms.TabPage
    Friend WithEvents dgvScheduleDamperActuator As Aldenor.Dalvirix.DalvirixDataGridView
    Friend WithEvents dgvScheduleRetrofit As Aldenor.Dalvirix.DalvirixDataGridView
    Friend WithEvents tpPiping As System.Windows.Forms.TabPage
    Friend WithEvents dgvSchedulePiping As Aldenor.Dalvirix.DalvirixDataGridView
    Friend WithEvents txtApplicationLineItemTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblLineTotal As System.Windows.Forms.Label
    Friend WithEvents cbxShowSelection As System.Windows.Forms.ComboBox
    Friend WithEvents lblProductSchedule As System.Windows.Forms.Label
    Friend WithEvents grpProductSchedule As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrintProject As Button
    Friend WithEvents btnSendEmail As Button
    Friend WithEvents btnSaveProject As Button
    Friend WithEvents btnExportToExcel As Button
    Friend WithEvents tpCombined As TabPage
    Friend WithEvents chkMergeSchedules As CheckBox
    Friend WithEvents dgvCombined As DalvirixDataGridView
    Friend WithEvents btnMediaDownload As Button
    Friend WithEvents tpSensors As TabPage
    Friend WithEvents dgvScheduleSensors As DalvirixDataGridView
    Friend WithEvents tpQuickQuote As TabPage
    Friend WithEvents dgvScheduleQuickQuote As DalvirixDataGridView
End Class
