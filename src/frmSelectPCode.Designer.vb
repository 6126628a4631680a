<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectPCode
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
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lvProgrammingCodes = New System.Windows.Forms.ListView()
        Me.colCode = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPCodeDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colInput = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colRange = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colRunningTime = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colLossOfSignal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colListPrice = New System.Windows.Forms.ColumnHeader()
        Me.scConfigureMultiple = New System.Windows.Forms.SplitContainer()
        Me.btnDeselectAll = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.dgvScheduleRows = New System.Windows.Forms.DataGridView()
        Me.colInclude = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colTableName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValveMfgPartNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colActuatorMfgPartNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSetup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkConfigureMultiple = New System.Windows.Forms.CheckBox()
        Me.scConfigureMultiple.Panel1.SuspendLayout()
        Me.scConfigureMultiple.Panel2.SuspendLayout()
        Me.scConfigureMultiple.SuspendLayout()
        CType(Me.dgvScheduleRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.Location = New System.Drawing.Point(495, 251)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnSelect.TabIndex = 0
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(576, 251)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lvProgrammingCodes
        '
        Me.lvProgrammingCodes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvProgrammingCodes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCode, Me.colPCodeDescription, Me.colInput, Me.colRange, Me.colRunningTime, Me.colLossOfSignal, Me.colListPrice})
        Me.lvProgrammingCodes.FullRowSelect = True
        Me.lvProgrammingCodes.HideSelection = False
        Me.lvProgrammingCodes.Location = New System.Drawing.Point(14, 35)
        Me.lvProgrammingCodes.MultiSelect = False
        Me.lvProgrammingCodes.Name = "lvProgrammingCodes"
        Me.lvProgrammingCodes.Size = New System.Drawing.Size(637, 210)
        Me.lvProgrammingCodes.TabIndex = 2
        Me.lvProgrammingCodes.UseCompatibleStateImageBehavior = False
        Me.lvProgrammingCodes.View = System.Windows.Forms.View.Details
        '
        'colCode
        '
        Me.colCode.Text = "P-Code"
        Me.colCode.Width = 73
        '
        'colPCodeDescription
        '
        Me.colPCodeDescription.Text = "Description"
        Me.colPCodeDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colPCodeDescription.Width = 92
        '
        'colInput
        '
        Me.colInput.Text = "Control Input"
        Me.colInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colInput.Width = 86
        '
        'colRange
        '
        Me.colRange.Text = "Feedback Range"
        Me.colRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colRange.Width = 109
        '
        'colRunningTime
        '
        Me.colRunningTime.Text = "Running Time"
        Me.colRunningTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colRunningTime.Width = 89
        '
        'colLossOfSignal
        '
        Me.colLossOfSignal.Text = "Loss Of Signal"
        Me.colLossOfSignal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colLossOfSignal.Width = 94
        '
        'colListPrice
        '
        Me.colListPrice.Text = "List Price"
        Me.colListPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colListPrice.Width = 81
        '
        'scConfigureMultiple
        '
        Me.scConfigureMultiple.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scConfigureMultiple.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scConfigureMultiple.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scConfigureMultiple.Location = New System.Drawing.Point(0, 0)
        Me.scConfigureMultiple.Name = "scConfigureMultiple"
        Me.scConfigureMultiple.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scConfigureMultiple.Panel1
        '
        Me.scConfigureMultiple.Panel1.Controls.Add(Me.btnDeselectAll)
        Me.scConfigureMultiple.Panel1.Controls.Add(Me.btnSelectAll)
        Me.scConfigureMultiple.Panel1.Controls.Add(Me.dgvScheduleRows)
        '
        'scConfigureMultiple.Panel2
        '
        Me.scConfigureMultiple.Panel2.Controls.Add(Me.chkConfigureMultiple)
        Me.scConfigureMultiple.Panel2.Controls.Add(Me.lvProgrammingCodes)
        Me.scConfigureMultiple.Panel2.Controls.Add(Me.btnSelect)
        Me.scConfigureMultiple.Panel2.Controls.Add(Me.btnCancel)
        Me.scConfigureMultiple.Size = New System.Drawing.Size(666, 469)
        Me.scConfigureMultiple.SplitterDistance = 179
        Me.scConfigureMultiple.TabIndex = 3
        '
        'btnDeselectAll
        '
        Me.btnDeselectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeselectAll.Location = New System.Drawing.Point(95, 151)
        Me.btnDeselectAll.Name = "btnDeselectAll"
        Me.btnDeselectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnDeselectAll.TabIndex = 3
        Me.btnDeselectAll.Text = "Unselect All"
        Me.btnDeselectAll.UseVisualStyleBackColor = True
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.Location = New System.Drawing.Point(14, 151)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAll.TabIndex = 2
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'dgvScheduleRows
        '
        Me.dgvScheduleRows.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvScheduleRows.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScheduleRows.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colInclude, Me.colTableName, Me.colPos, Me.colValveMfgPartNumber, Me.colActuatorMfgPartNumber, Me.colSetup})
        Me.dgvScheduleRows.Location = New System.Drawing.Point(14, 3)
        Me.dgvScheduleRows.Name = "dgvScheduleRows"
        Me.dgvScheduleRows.Size = New System.Drawing.Size(519, 142)
        Me.dgvScheduleRows.TabIndex = 1
        '
        'colInclude
        '
        Me.colInclude.HeaderText = ""
        Me.colInclude.Name = "colInclude"
        '
        'colTableName
        '
        Me.colTableName.DataPropertyName = "TableName"
        Me.colTableName.HeaderText = "Tab"
        Me.colTableName.Name = "colTableName"
        Me.colTableName.ReadOnly = True
        '
        'colPos
        '
        Me.colPos.DataPropertyName = "Pos"
        Me.colPos.HeaderText = "Pos"
        Me.colPos.Name = "colPos"
        Me.colPos.ReadOnly = True
        '
        'colValveMfgPartNumber
        '
        Me.colValveMfgPartNumber.DataPropertyName = "ValveMfgPartNumber"
        Me.colValveMfgPartNumber.HeaderText = "Valve Part Number"
        Me.colValveMfgPartNumber.Name = "colValveMfgPartNumber"
        Me.colValveMfgPartNumber.ReadOnly = True
        '
        'colActuatorMfgPartNumber
        '
        Me.colActuatorMfgPartNumber.DataPropertyName = "ActuatorMfgPartNumber"
        Me.colActuatorMfgPartNumber.HeaderText = "Actuator Part Number"
        Me.colActuatorMfgPartNumber.Name = "colActuatorMfgPartNumber"
        Me.colActuatorMfgPartNumber.ReadOnly = True
        '
        'colSetup
        '
        Me.colSetup.DataPropertyName = "PCode"
        Me.colSetup.HeaderText = "PCode"
        Me.colSetup.Name = "colSetup"
        Me.colSetup.ReadOnly = True
        '
        'chkConfigureMultiple
        '
        Me.chkConfigureMultiple.AutoSize = True
        Me.chkConfigureMultiple.Location = New System.Drawing.Point(543, 11)
        Me.chkConfigureMultiple.Name = "chkConfigureMultiple"
        Me.chkConfigureMultiple.Size = New System.Drawing.Size(110, 17)
        Me.chkConfigureMultiple.TabIndex = 3
        Me.chkConfigureMultiple.Text = "Configure Multiple"
        Me.chkConfigureMultiple.UseVisualStyleBackColor = True
        '
        'frmSelectPCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 469)
        Me.ControlBox = False
        Me.Controls.Add(Me.scConfigureMultiple)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectPCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Programming Code"
        Me.scConfigureMultiple.Panel1.ResumeLayout(False)
        Me.scConfigureMultiple.Panel2.ResumeLayout(False)
        Me.scConfigureMultiple.Panel2.PerformLayout()
        Me.scConfigureMultiple.ResumeLayout(False)
        CType(Me.dgvScheduleRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lvProgrammingCodes As System.Windows.Forms.ListView
    Friend WithEvents colCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPCodeDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colInput As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRange As System.Windows.Forms.ColumnHeader
    Friend WithEvents colListPrice As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRunningTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents scConfigureMultiple As System.Windows.Forms.SplitContainer
    Friend WithEvents chkConfigureMultiple As System.Windows.Forms.CheckBox
    Friend WithEvents dgvScheduleRows As System.Windows.Forms.DataGridView
    Friend WithEvents colInclude As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colTableName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValveMfgPartNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colActuatorMfgPartNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSetup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLossOfSignal As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDeselectAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
End Class
