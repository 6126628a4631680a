<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctQuickQuote
    Inherits Aldenor.Dalvirix.DalvirixPartSelector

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvQuickQuote = New System.Windows.Forms.DataGridView()
        Me.btnQuickQuoteAdd = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txtKeywords = New System.Windows.Forms.TextBox()
        Me.lblSearchOfKeywords = New System.Windows.Forms.Label()
        CType(Me.dgvQuickQuote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvQuickQuote
        '
        Me.dgvQuickQuote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvQuickQuote.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvQuickQuote.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvQuickQuote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvQuickQuote.EnableHeadersVisualStyles = False
        Me.dgvQuickQuote.Location = New System.Drawing.Point(3, 39)
        Me.dgvQuickQuote.Name = "dgvQuickQuote"
        Me.dgvQuickQuote.Size = New System.Drawing.Size(1194, 401)
        Me.dgvQuickQuote.TabIndex = 0
        '
        'btnQuickQuoteAdd
        '
        Me.btnQuickQuoteAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuickQuoteAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnQuickQuoteAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuickQuoteAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuickQuoteAdd.ForeColor = System.Drawing.Color.White
        Me.btnQuickQuoteAdd.Location = New System.Drawing.Point(1095, 446)
        Me.btnQuickQuoteAdd.Name = "btnQuickQuoteAdd"
        Me.btnQuickQuoteAdd.Size = New System.Drawing.Size(102, 23)
        Me.btnQuickQuoteAdd.TabIndex = 1
        Me.btnQuickQuoteAdd.Text = "Add to Schedule"
        Me.btnQuickQuoteAdd.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(987, 446)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(102, 23)
        Me.btnUpdate.TabIndex = 2
        Me.btnUpdate.Text = "Update Schedule"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.White
        Me.btnClear.Location = New System.Drawing.Point(1095, 10)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(102, 23)
        Me.btnClear.TabIndex = 3
        Me.btnClear.Text = "Clear Selections"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'txtKeywords
        '
        Me.txtKeywords.Location = New System.Drawing.Point(132, 13)
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.Size = New System.Drawing.Size(150, 20)
        Me.txtKeywords.TabIndex = 14
        '
        'lblSearchOfKeywords
        '
        Me.lblSearchOfKeywords.Location = New System.Drawing.Point(6, 14)
        Me.lblSearchOfKeywords.Name = "lblSearchOfKeywords"
        Me.lblSearchOfKeywords.Size = New System.Drawing.Size(120, 16)
        Me.lblSearchOfKeywords.TabIndex = 15
        Me.lblSearchOfKeywords.Text = "Search for Keywords:"
        Me.lblSearchOfKeywords.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uctQuickQuote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.txtKeywords)
        Me.Controls.Add(Me.lblSearchOfKeywords)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnQuickQuoteAdd)
        Me.Controls.Add(Me.dgvQuickQuote)
        Me.Name = "uctQuickQuote"
        Me.Size = New System.Drawing.Size(1200, 484)
        CType(Me.dgvQuickQuote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvQuickQuote As System.Windows.Forms.DataGridView
    Friend WithEvents btnQuickQuoteAdd As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents txtKeywords As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchOfKeywords As System.Windows.Forms.Label

End Class
