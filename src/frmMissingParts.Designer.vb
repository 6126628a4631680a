<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMissingParts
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
        Me.lblMissingParts = New System.Windows.Forms.Label()
        Me.txtMissingParts = New System.Windows.Forms.TextBox()
        Me.lblMissingPartsRows = New System.Windows.Forms.Label()
        Me.dgvScheduleRows = New System.Windows.Forms.DataGridView()
        Me.colTableName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValveMfgPartNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colActuatorMfgPartNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.btnNo = New System.Windows.Forms.Button()
        CType(Me.dgvScheduleRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMissingParts
        '
        Me.lblMissingParts.AutoSize = True
        Me.lblMissingParts.Location = New System.Drawing.Point(12, 9)
        Me.lblMissingParts.Name = "lblMissingParts"
        Me.lblMissingParts.Size = New System.Drawing.Size(197, 13)
        Me.lblMissingParts.TabIndex = 0
        Me.lblMissingParts.Text = "These parts are no longer available:"
        '
        'txtMissingParts
        '
        Me.txtMissingParts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMissingParts.Location = New System.Drawing.Point(12, 28)
        Me.txtMissingParts.Multiline = True
        Me.txtMissingParts.Name = "txtMissingParts"
        Me.txtMissingParts.ReadOnly = True
        Me.txtMissingParts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMissingParts.Size = New System.Drawing.Size(440, 70)
        Me.txtMissingParts.TabIndex = 1
        '
        'lblMissingPartsRows
        '
        Me.lblMissingPartsRows.AutoSize = True
        Me.lblMissingPartsRows.Location = New System.Drawing.Point(12, 108)
        Me.lblMissingPartsRows.Name = "lblMissingPartsRows"
        Me.lblMissingPartsRows.Size = New System.Drawing.Size(247, 13)
        Me.lblMissingPartsRows.TabIndex = 2
        Me.lblMissingPartsRows.Text = "Delete these schedule rows with unavailable parts?"
        '
        'dgvScheduleRows
        '
        Me.dgvScheduleRows.AllowUserToAddRows = False
        Me.dgvScheduleRows.AllowUserToDeleteRows = False
        Me.dgvScheduleRows.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvScheduleRows.AutoGenerateColumns = False
        Me.dgvScheduleRows.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvScheduleRows.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScheduleRows.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTableName, Me.colPos, Me.colValveMfgPartNumber, Me.colActuatorMfgPartNumber})
        Me.dgvScheduleRows.Location = New System.Drawing.Point(12, 127)
        Me.dgvScheduleRows.Name = "dgvScheduleRows"
        Me.dgvScheduleRows.ReadOnly = True
        Me.dgvScheduleRows.RowHeadersVisible = False
        Me.dgvScheduleRows.Size = New System.Drawing.Size(440, 150)
        Me.dgvScheduleRows.TabIndex = 3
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
        'btnYes
        '
        Me.btnYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYes.Location = New System.Drawing.Point(296, 287)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(75, 23)
        Me.btnYes.TabIndex = 4
        Me.btnYes.Text = "Yes"
        Me.btnYes.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNo.Location = New System.Drawing.Point(377, 287)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(75, 23)
        Me.btnNo.TabIndex = 5
        Me.btnNo.Text = "No"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'frmMissingParts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 322)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.dgvScheduleRows)
        Me.Controls.Add(Me.lblMissingPartsRows)
        Me.Controls.Add(Me.txtMissingParts)
        Me.Controls.Add(Me.lblMissingParts)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMissingParts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Missing Parts"
        CType(Me.dgvScheduleRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMissingParts As System.Windows.Forms.Label
    Friend WithEvents txtMissingParts As System.Windows.Forms.TextBox
    Friend WithEvents lblMissingPartsRows As System.Windows.Forms.Label
    Friend WithEvents dgvScheduleRows As System.Windows.Forms.DataGridView
    Friend WithEvents colTableName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValveMfgPartNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colActuatorMfgPartNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents btnNo As System.Windows.Forms.Button
End Class
