<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupCode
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.cbxSetups = New System.Windows.Forms.ComboBox()
        Me.lblSelectSetup = New System.Windows.Forms.Label()
        Me.scConfigureMultiple = New System.Windows.Forms.SplitContainer()
        Me.dgvScheduleRows = New System.Windows.Forms.DataGridView()
        Me.colInclude = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colTableName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValveMfgPartNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colActuatorMfgPartNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSetup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkConfigureMultiple = New System.Windows.Forms.CheckBox()
        Me.btnDeselectAll = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.scConfigureMultiple.Panel1.SuspendLayout()
        Me.scConfigureMultiple.Panel2.SuspendLayout()
        Me.scConfigureMultiple.SuspendLayout()
        CType(Me.dgvScheduleRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(310, 77)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.Location = New System.Drawing.Point(229, 77)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'cbxSetups
        '
        Me.cbxSetups.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxSetups.FormattingEnabled = True
        Me.cbxSetups.Location = New System.Drawing.Point(301, 39)
        Me.cbxSetups.Name = "cbxSetups"
        Me.cbxSetups.Size = New System.Drawing.Size(84, 21)
        Me.cbxSetups.TabIndex = 0
        '
        'lblSelectSetup
        '
        Me.lblSelectSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectSetup.AutoSize = True
        Me.lblSelectSetup.Location = New System.Drawing.Point(224, 42)
        Me.lblSelectSetup.Name = "lblSelectSetup"
        Me.lblSelectSetup.Size = New System.Drawing.Size(71, 13)
        Me.lblSelectSetup.TabIndex = 3
        Me.lblSelectSetup.Text = "Select Setup:"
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
        Me.scConfigureMultiple.Panel2.Controls.Add(Me.btnCancel)
        Me.scConfigureMultiple.Panel2.Controls.Add(Me.lblSelectSetup)
        Me.scConfigureMultiple.Panel2.Controls.Add(Me.btnSelect)
        Me.scConfigureMultiple.Panel2.Controls.Add(Me.cbxSetups)
        Me.scConfigureMultiple.Size = New System.Drawing.Size(400, 373)
        Me.scConfigureMultiple.SplitterDistance = 251
        Me.scConfigureMultiple.TabIndex = 5
        '
        'dgvScheduleRows
        '
        Me.dgvScheduleRows.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvScheduleRows.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScheduleRows.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colInclude, Me.colTableName, Me.colPos, Me.colValveMfgPartNumber, Me.colActuatorMfgPartNumber, Me.colSetup})
        Me.dgvScheduleRows.Location = New System.Drawing.Point(11, 11)
        Me.dgvScheduleRows.Name = "dgvScheduleRows"
        Me.dgvScheduleRows.Size = New System.Drawing.Size(376, 206)
        Me.dgvScheduleRows.TabIndex = 0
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
        Me.colSetup.DataPropertyName = "SetupCode"
        Me.colSetup.HeaderText = "Setup"
        Me.colSetup.Name = "colSetup"
        Me.colSetup.ReadOnly = True
        '
        'chkConfigureMultiple
        '
        Me.chkConfigureMultiple.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkConfigureMultiple.AutoSize = True
        Me.chkConfigureMultiple.Location = New System.Drawing.Point(280, 12)
        Me.chkConfigureMultiple.Name = "chkConfigureMultiple"
        Me.chkConfigureMultiple.Size = New System.Drawing.Size(110, 17)
        Me.chkConfigureMultiple.TabIndex = 4
        Me.chkConfigureMultiple.Text = "Configure Multiple"
        Me.chkConfigureMultiple.UseVisualStyleBackColor = True
        '
        'btnDeselectAll
        '
        Me.btnDeselectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeselectAll.Location = New System.Drawing.Point(92, 223)
        Me.btnDeselectAll.Name = "btnDeselectAll"
        Me.btnDeselectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnDeselectAll.TabIndex = 5
        Me.btnDeselectAll.Text = "Unselect All"
        Me.btnDeselectAll.UseVisualStyleBackColor = True
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.Location = New System.Drawing.Point(11, 223)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAll.TabIndex = 4
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'frmSetupCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 373)
        Me.ControlBox = False
        Me.Controls.Add(Me.scConfigureMultiple)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetupCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Setup"
        Me.scConfigureMultiple.Panel1.ResumeLayout(False)
        Me.scConfigureMultiple.Panel2.ResumeLayout(False)
        Me.scConfigureMultiple.Panel2.PerformLayout()
        Me.scConfigureMultiple.ResumeLayout(False)
        CType(Me.dgvScheduleRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents cbxSetups As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectSetup As System.Windows.Forms.Label
    Friend WithEvents scConfigureMultiple As SplitContainer
    Friend WithEvents chkConfigureMultiple As CheckBox
    Friend WithEvents dgvScheduleRows As DataGridView
    Friend WithEvents colInclude As DataGridViewCheckBoxColumn
    Friend WithEvents colTableName As DataGridViewTextBoxColumn
    Friend WithEvents colPos As DataGridViewTextBoxColumn
    Friend WithEvents colValveMfgPartNumber As DataGridViewTextBoxColumn
    Friend WithEvents colActuatorMfgPartNumber As DataGridViewTextBoxColumn
    Friend WithEvents colSetup As DataGridViewTextBoxColumn
    Friend WithEvents btnDeselectAll As Button
    Friend WithEvents btnSelectAll As Button
End Class
