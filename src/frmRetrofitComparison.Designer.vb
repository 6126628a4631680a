<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRetrofitComparison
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblRetrofitComparison = New System.Windows.Forms.Label()
        Me.lblCompetitorPartNumber = New System.Windows.Forms.Label()
        Me.lblComparisonManufacturer = New System.Windows.Forms.Label()
        Me.dgvComparison = New System.Windows.Forms.DataGridView()
        Me.dgcCompetitor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReplacement = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblReplacementPartNumber = New System.Windows.Forms.Label()
        Me.lblComparisonNominalVoltage = New System.Windows.Forms.Label()
        Me.lblComparisonActuatingForce = New System.Windows.Forms.Label()
        Me.lblComparisonSafetyFunction = New System.Windows.Forms.Label()
        Me.lblComparisonRunningTime = New System.Windows.Forms.Label()
        Me.lblComparisonControlType = New System.Windows.Forms.Label()
        Me.lblComparisonIntegratedSwitch = New System.Windows.Forms.Label()
        Me.btnAddToSchedule = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblComparisonControlType2 = New System.Windows.Forms.Label()
        CType(Me.dgvComparison, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRetrofitComparison
        '
        Me.lblRetrofitComparison.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRetrofitComparison.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetrofitComparison.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRetrofitComparison.Location = New System.Drawing.Point(-8, 0)
        Me.lblRetrofitComparison.Name = "lblRetrofitComparison"
        Me.lblRetrofitComparison.Size = New System.Drawing.Size(473, 16)
        Me.lblRetrofitComparison.TabIndex = 50
        Me.lblRetrofitComparison.Text = "Retrofit Comparison"
        Me.lblRetrofitComparison.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCompetitorPartNumber
        '
        Me.lblCompetitorPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompetitorPartNumber.Location = New System.Drawing.Point(157, 37)
        Me.lblCompetitorPartNumber.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCompetitorPartNumber.Name = "lblCompetitorPartNumber"
        Me.lblCompetitorPartNumber.Size = New System.Drawing.Size(140, 15)
        Me.lblCompetitorPartNumber.TabIndex = 52
        Me.lblCompetitorPartNumber.Text = "Competitor PN"
        Me.lblCompetitorPartNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblComparisonManufacturer
        '
        Me.lblComparisonManufacturer.Location = New System.Drawing.Point(2, 62)
        Me.lblComparisonManufacturer.Margin = New System.Windows.Forms.Padding(6)
        Me.lblComparisonManufacturer.Name = "lblComparisonManufacturer"
        Me.lblComparisonManufacturer.Size = New System.Drawing.Size(150, 14)
        Me.lblComparisonManufacturer.TabIndex = 51
        Me.lblComparisonManufacturer.Text = "Manufacturer:"
        Me.lblComparisonManufacturer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvComparison
        '
        Me.dgvComparison.AllowUserToAddRows = False
        Me.dgvComparison.AllowUserToDeleteRows = False
        Me.dgvComparison.AllowUserToResizeColumns = False
        Me.dgvComparison.AllowUserToResizeRows = False
        Me.dgvComparison.BackgroundColor = System.Drawing.Color.White
        Me.dgvComparison.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvComparison.ColumnHeadersVisible = False
        Me.dgvComparison.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCompetitor, Me.dgcReplacement})
        Me.dgvComparison.EnableHeadersVisualStyles = False
        Me.dgvComparison.Location = New System.Drawing.Point(156, 55)
        Me.dgvComparison.Name = "dgvComparison"
        Me.dgvComparison.RowHeadersVisible = False
        Me.dgvComparison.RowTemplate.Height = 24
        Me.dgvComparison.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvComparison.Size = New System.Drawing.Size(283, 211)
        Me.dgvComparison.TabIndex = 53
        '
        'dgcCompetitor
        '
        Me.dgcCompetitor.DataPropertyName = "Competitor"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcCompetitor.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcCompetitor.HeaderText = "Competitor"
        Me.dgcCompetitor.Name = "dgcCompetitor"
        Me.dgcCompetitor.Width = 140
        '
        'dgcReplacement
        '
        Me.dgcReplacement.DataPropertyName = "Replacement"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcReplacement.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcReplacement.HeaderText = "Replacement"
        Me.dgcReplacement.Name = "dgcReplacement"
        Me.dgcReplacement.Width = 140
        '
        'lblReplacementPartNumber
        '
        Me.lblReplacementPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReplacementPartNumber.Location = New System.Drawing.Point(299, 37)
        Me.lblReplacementPartNumber.Margin = New System.Windows.Forms.Padding(0)
        Me.lblReplacementPartNumber.Name = "lblReplacementPartNumber"
        Me.lblReplacementPartNumber.Size = New System.Drawing.Size(140, 15)
        Me.lblReplacementPartNumber.TabIndex = 52
        Me.lblReplacementPartNumber.Text = "Dalvirix PN"
        Me.lblReplacementPartNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblComparisonNominalVoltage
        '
        Me.lblComparisonNominalVoltage.Location = New System.Drawing.Point(2, 88)
        Me.lblComparisonNominalVoltage.Margin = New System.Windows.Forms.Padding(6)
        Me.lblComparisonNominalVoltage.Name = "lblComparisonNominalVoltage"
        Me.lblComparisonNominalVoltage.Size = New System.Drawing.Size(150, 14)
        Me.lblComparisonNominalVoltage.TabIndex = 51
        Me.lblComparisonNominalVoltage.Text = "Nominal Voltage:"
        Me.lblComparisonNominalVoltage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComparisonActuatingForce
        '
        Me.lblComparisonActuatingForce.Location = New System.Drawing.Point(2, 114)
        Me.lblComparisonActuatingForce.Margin = New System.Windows.Forms.Padding(6)
        Me.lblComparisonActuatingForce.Name = "lblComparisonActuatingForce"
        Me.lblComparisonActuatingForce.Size = New System.Drawing.Size(150, 14)
        Me.lblComparisonActuatingForce.TabIndex = 51
        Me.lblComparisonActuatingForce.Text = "Actuating Force:"
        Me.lblComparisonActuatingForce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComparisonSafetyFunction
        '
        Me.lblComparisonSafetyFunction.Location = New System.Drawing.Point(2, 140)
        Me.lblComparisonSafetyFunction.Margin = New System.Windows.Forms.Padding(6)
        Me.lblComparisonSafetyFunction.Name = "lblComparisonSafetyFunction"
        Me.lblComparisonSafetyFunction.Size = New System.Drawing.Size(150, 14)
        Me.lblComparisonSafetyFunction.TabIndex = 51
        Me.lblComparisonSafetyFunction.Text = "Safety Function:"
        Me.lblComparisonSafetyFunction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComparisonRunningTime
        '
        Me.lblComparisonRunningTime.Location = New System.Drawing.Point(2, 166)
        Me.lblComparisonRunningTime.Margin = New System.Windows.Forms.Padding(6)
        Me.lblComparisonRunningTime.Name = "lblComparisonRunningTime"
        Me.lblComparisonRunningTime.Size = New System.Drawing.Size(150, 14)
        Me.lblComparisonRunningTime.TabIndex = 51
        Me.lblComparisonRunningTime.Text = "Running Time:"
        Me.lblComparisonRunningTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComparisonControlType
        '
        Me.lblComparisonControlType.Location = New System.Drawing.Point(2, 192)
        Me.lblComparisonControlType.Margin = New System.Windows.Forms.Padding(6)
        Me.lblComparisonControlType.Name = "lblComparisonControlType"
        Me.lblComparisonControlType.Size = New System.Drawing.Size(150, 14)
        Me.lblComparisonControlType.TabIndex = 51
        Me.lblComparisonControlType.Text = "Control Type:"
        Me.lblComparisonControlType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComparisonIntegratedSwitch
        '
        Me.lblComparisonIntegratedSwitch.Location = New System.Drawing.Point(2, 244)
        Me.lblComparisonIntegratedSwitch.Margin = New System.Windows.Forms.Padding(6)
        Me.lblComparisonIntegratedSwitch.Name = "lblComparisonIntegratedSwitch"
        Me.lblComparisonIntegratedSwitch.Size = New System.Drawing.Size(150, 14)
        Me.lblComparisonIntegratedSwitch.TabIndex = 51
        Me.lblComparisonIntegratedSwitch.Text = "Integrated Switch:"
        Me.lblComparisonIntegratedSwitch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAddToSchedule
        '
        Me.btnAddToSchedule.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAddToSchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnAddToSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddToSchedule.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnAddToSchedule.ForeColor = System.Drawing.Color.White
        Me.btnAddToSchedule.Location = New System.Drawing.Point(156, 273)
        Me.btnAddToSchedule.Name = "btnAddToSchedule"
        Me.btnAddToSchedule.Size = New System.Drawing.Size(283, 25)
        Me.btnAddToSchedule.TabIndex = 54
        Me.btnAddToSchedule.Text = "Add To Schedule"
        Me.btnAddToSchedule.UseVisualStyleBackColor = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Competitor"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn1.HeaderText = "Competitor"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 140
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Replacement"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn2.HeaderText = "Replacement"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 140
        '
        'lblComparisonControlType2
        '
        Me.lblComparisonControlType2.Location = New System.Drawing.Point(2, 218)
        Me.lblComparisonControlType2.Margin = New System.Windows.Forms.Padding(6)
        Me.lblComparisonControlType2.Name = "lblComparisonControlType2"
        Me.lblComparisonControlType2.Size = New System.Drawing.Size(150, 14)
        Me.lblComparisonControlType2.TabIndex = 51
        Me.lblComparisonControlType2.Text = "Control Type 2:"
        Me.lblComparisonControlType2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmRetrofitComparison
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(457, 312)
        Me.Controls.Add(Me.btnAddToSchedule)
        Me.Controls.Add(Me.dgvComparison)
        Me.Controls.Add(Me.lblReplacementPartNumber)
        Me.Controls.Add(Me.lblCompetitorPartNumber)
        Me.Controls.Add(Me.lblComparisonIntegratedSwitch)
        Me.Controls.Add(Me.lblComparisonControlType2)
        Me.Controls.Add(Me.lblComparisonControlType)
        Me.Controls.Add(Me.lblComparisonRunningTime)
        Me.Controls.Add(Me.lblComparisonSafetyFunction)
        Me.Controls.Add(Me.lblComparisonActuatingForce)
        Me.Controls.Add(Me.lblComparisonNominalVoltage)
        Me.Controls.Add(Me.lblComparisonManufacturer)
        Me.Controls.Add(Me.lblRetrofitComparison)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRetrofitComparison"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        CType(Me.dgvComparison, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblRetrofitComparison As System.Windows.Forms.Label
    Friend WithEvents lblCompetitorPartNumber As System.Windows.Forms.Label
    Friend WithEvents lblComparisonManufacturer As System.Windows.Forms.Label
    Friend WithEvents dgvComparison As System.Windows.Forms.DataGridView
    Friend WithEvents lblReplacementPartNumber As System.Windows.Forms.Label
    Friend WithEvents lblComparisonNominalVoltage As System.Windows.Forms.Label
    Friend WithEvents lblComparisonActuatingForce As System.Windows.Forms.Label
    Friend WithEvents lblComparisonSafetyFunction As System.Windows.Forms.Label
    Friend WithEvents lblComparisonRunningTime As System.Windows.Forms.Label
    Friend WithEvents lblComparisonControlType As System.Windows.Forms.Label
    Friend WithEvents lblComparisonIntegratedSwitch As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCompetitor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReplacement As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAddToSchedule As System.Windows.Forms.Button
    Friend WithEvents lblComparisonControlType2 As System.Windows.Forms.Label
End Class
