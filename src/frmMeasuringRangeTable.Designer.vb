<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMeasuringRangeTable
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvMeasuringRange = New Aldenor.Dalvirix.DalvirixDataGridView()
        Me.dgcMeasuringRangeSetting = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMeasuringRange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMeasuringRangeMetric = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMeasuringRangeFactorySetting = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvMeasuringRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvMeasuringRange
        '
        Me.dgvMeasuringRange.AllowUserToAddRows = False
        Me.dgvMeasuringRange.AllowUserToDeleteRows = False
        Me.dgvMeasuringRange.AllowUserToResizeColumns = False
        Me.dgvMeasuringRange.AllowUserToResizeRows = False
        Me.dgvMeasuringRange.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvMeasuringRange.BackgroundColor = System.Drawing.Color.White
        Me.dgvMeasuringRange.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMeasuringRange.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvMeasuringRange.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMeasuringRange.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcMeasuringRangeSetting, Me.dgcMeasuringRange, Me.dgcMeasuringRangeMetric, Me.dgcMeasuringRangeFactorySetting})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMeasuringRange.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvMeasuringRange.EnableHeadersVisualStyles = False
        Me.dgvMeasuringRange.IgnoreSelectionChanged = False
        Me.dgvMeasuringRange.Location = New System.Drawing.Point(12, 12)
        Me.dgvMeasuringRange.Name = "dgvMeasuringRange"
        Me.dgvMeasuringRange.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMeasuringRange.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvMeasuringRange.RowHeadersVisible = False
        Me.dgvMeasuringRange.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvMeasuringRange.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvMeasuringRange.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMeasuringRange.Size = New System.Drawing.Size(404, 199)
        Me.dgvMeasuringRange.TabIndex = 44
        '
        'dgcMeasuringRangeSetting
        '
        Me.dgcMeasuringRangeSetting.DataPropertyName = "MeasuringRangeSetting"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcMeasuringRangeSetting.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcMeasuringRangeSetting.HeaderText = "Setting"
        Me.dgcMeasuringRangeSetting.MinimumWidth = 40
        Me.dgcMeasuringRangeSetting.Name = "dgcMeasuringRangeSetting"
        Me.dgcMeasuringRangeSetting.ReadOnly = True
        Me.dgcMeasuringRangeSetting.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcMeasuringRangeSetting.Width = 45
        '
        'dgcMeasuringRange
        '
        Me.dgcMeasuringRange.DataPropertyName = "MeasuringRange"
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcMeasuringRange.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcMeasuringRange.HeaderText = "Range Imperial"
        Me.dgcMeasuringRange.MinimumWidth = 40
        Me.dgcMeasuringRange.Name = "dgcMeasuringRange"
        Me.dgcMeasuringRange.ReadOnly = True
        Me.dgcMeasuringRange.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcMeasuringRange.Width = 83
        '
        'dgcMeasuringRangeMetric
        '
        Me.dgcMeasuringRangeMetric.DataPropertyName = "MeasuringRangeMetric"
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcMeasuringRangeMetric.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcMeasuringRangeMetric.HeaderText = "Range Metric"
        Me.dgcMeasuringRangeMetric.MinimumWidth = 40
        Me.dgcMeasuringRangeMetric.Name = "dgcMeasuringRangeMetric"
        Me.dgcMeasuringRangeMetric.ReadOnly = True
        Me.dgcMeasuringRangeMetric.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcMeasuringRangeMetric.Width = 76
        '
        'dgcMeasuringRangeFactorySetting
        '
        Me.dgcMeasuringRangeFactorySetting.DataPropertyName = "MeasuringRangeFactorySetting"
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcMeasuringRangeFactorySetting.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcMeasuringRangeFactorySetting.HeaderText = "Factory Setting"
        Me.dgcMeasuringRangeFactorySetting.MinimumWidth = 40
        Me.dgcMeasuringRangeFactorySetting.Name = "dgcMeasuringRangeFactorySetting"
        Me.dgcMeasuringRangeFactorySetting.ReadOnly = True
        Me.dgcMeasuringRangeFactorySetting.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcMeasuringRangeFactorySetting.Width = 83
        '
        'frmMeasuringRangeTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(428, 271)
        Me.Controls.Add(Me.dgvMeasuringRange)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMeasuringRangeTable"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Measuring Range: "
        Me.TopMost = True
        CType(Me.dgvMeasuringRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvMeasuringRange As DalvirixDataGridView
    Friend WithEvents dgcMeasuringRangeSetting As DataGridViewTextBoxColumn
    Friend WithEvents dgcMeasuringRange As DataGridViewTextBoxColumn
    Friend WithEvents dgcMeasuringRangeMetric As DataGridViewTextBoxColumn
    Friend WithEvents dgcMeasuringRangeFactorySetting As DataGridViewTextBoxColumn
End Class
