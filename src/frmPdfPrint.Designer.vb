<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPdfPrint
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
        Me.lblPdfPrint = New System.Windows.Forms.Label()
        Me.dgvScheduleRows = New System.Windows.Forms.DataGridView()
        Me.colInclude = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colTableName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRowMfgPartNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAssemblyDatasheet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnDeselectAll = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.dgvScheduleRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPdfPrint
        '
        Me.lblPdfPrint.AutoSize = True
        Me.lblPdfPrint.Location = New System.Drawing.Point(12, 9)
        Me.lblPdfPrint.Name = "lblPdfPrint"
        Me.lblPdfPrint.Size = New System.Drawing.Size(222, 13)
        Me.lblPdfPrint.TabIndex = 0
        Me.lblPdfPrint.Text = "Select the rows whose datasheets to print."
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
        Me.dgvScheduleRows.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colInclude, Me.colTableName, Me.colPos, Me.colRowMfgPartNumber, Me.colAssemblyDatasheet})
        Me.dgvScheduleRows.Location = New System.Drawing.Point(12, 30)
        Me.dgvScheduleRows.Name = "dgvScheduleRows"
        Me.dgvScheduleRows.RowHeadersVisible = False
        Me.dgvScheduleRows.Size = New System.Drawing.Size(480, 250)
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
        'colRowMfgPartNumber
        '
        Me.colRowMfgPartNumber.DataPropertyName = "RowMfgPartNumber"
        Me.colRowMfgPartNumber.HeaderText = "Part Number"
        Me.colRowMfgPartNumber.Name = "colRowMfgPartNumber"
        Me.colRowMfgPartNumber.ReadOnly = True
        '
        'colAssemblyDatasheet
        '
        Me.colAssemblyDatasheet.DataPropertyName = "AssemblyDatasheet"
        Me.colAssemblyDatasheet.HeaderText = "Datasheet"
        Me.colAssemblyDatasheet.Name = "colAssemblyDatasheet"
        Me.colAssemblyDatasheet.ReadOnly = True
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.Location = New System.Drawing.Point(12, 290)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAll.TabIndex = 2
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnDeselectAll
        '
        Me.btnDeselectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeselectAll.Location = New System.Drawing.Point(93, 290)
        Me.btnDeselectAll.Name = "btnDeselectAll"
        Me.btnDeselectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnDeselectAll.TabIndex = 3
        Me.btnDeselectAll.Text = "Unselect All"
        Me.btnDeselectAll.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(336, 290)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(417, 290)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmPdfPrint
        '
        Me.AcceptButton = Me.btnPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(504, 325)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnDeselectAll)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.dgvScheduleRows)
        Me.Controls.Add(Me.lblPdfPrint)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPdfPrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print PDFs"
        CType(Me.dgvScheduleRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPdfPrint As System.Windows.Forms.Label
    Friend WithEvents dgvScheduleRows As System.Windows.Forms.DataGridView
    Friend WithEvents colInclude As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colTableName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRowMfgPartNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAssemblyDatasheet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnDeselectAll As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
