<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectRegionLanguage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectRegionLanguage))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblSelectRegion = New System.Windows.Forms.Label
        Me.lblSelectLanguage = New System.Windows.Forms.Label
        Me.cbxRegion = New System.Windows.Forms.ComboBox
        Me.cbxLanguage = New System.Windows.Forms.ComboBox
        Me.btnLanguageExporter = New System.Windows.Forms.Button
        Me.cbxCountry = New System.Windows.Forms.ComboBox
        Me.lblSelectCountry = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(304, 99)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(223, 99)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblSelectRegion
        '
        Me.lblSelectRegion.Location = New System.Drawing.Point(12, 6)
        Me.lblSelectRegion.Name = "lblSelectRegion"
        Me.lblSelectRegion.Size = New System.Drawing.Size(137, 13)
        Me.lblSelectRegion.TabIndex = 2
        Me.lblSelectRegion.Text = "Select Region:"
        Me.lblSelectRegion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSelectRegion.Visible = False
        '
        'lblSelectLanguage
        '
        Me.lblSelectLanguage.Location = New System.Drawing.Point(12, 33)
        Me.lblSelectLanguage.Name = "lblSelectLanguage"
        Me.lblSelectLanguage.Size = New System.Drawing.Size(137, 13)
        Me.lblSelectLanguage.TabIndex = 3
        Me.lblSelectLanguage.Text = "Select Language:"
        Me.lblSelectLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxRegion
        '
        Me.cbxRegion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRegion.FormattingEnabled = True
        Me.cbxRegion.Location = New System.Drawing.Point(155, 3)
        Me.cbxRegion.Name = "cbxRegion"
        Me.cbxRegion.Size = New System.Drawing.Size(224, 21)
        Me.cbxRegion.TabIndex = 4
        Me.cbxRegion.Visible = False
        '
        'cbxLanguage
        '
        Me.cbxLanguage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLanguage.FormattingEnabled = True
        Me.cbxLanguage.Location = New System.Drawing.Point(155, 30)
        Me.cbxLanguage.Name = "cbxLanguage"
        Me.cbxLanguage.Size = New System.Drawing.Size(224, 21)
        Me.cbxLanguage.TabIndex = 5
        '
        'btnLanguageExporter
        '
        Me.btnLanguageExporter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLanguageExporter.Location = New System.Drawing.Point(12, 99)
        Me.btnLanguageExporter.Name = "btnLanguageExporter"
        Me.btnLanguageExporter.Size = New System.Drawing.Size(123, 23)
        Me.btnLanguageExporter.TabIndex = 6
        Me.btnLanguageExporter.Text = "Manage Languages"
        Me.btnLanguageExporter.UseVisualStyleBackColor = True
        '
        'cbxCountry
        '
        Me.cbxCountry.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCountry.FormattingEnabled = True
        Me.cbxCountry.Location = New System.Drawing.Point(155, 57)
        Me.cbxCountry.Name = "cbxCountry"
        Me.cbxCountry.Size = New System.Drawing.Size(224, 21)
        Me.cbxCountry.TabIndex = 8
        '
        'lblSelectCountry
        '
        Me.lblSelectCountry.Location = New System.Drawing.Point(12, 60)
        Me.lblSelectCountry.Name = "lblSelectCountry"
        Me.lblSelectCountry.Size = New System.Drawing.Size(137, 13)
        Me.lblSelectCountry.TabIndex = 7
        Me.lblSelectCountry.Text = "Select Country:"
        Me.lblSelectCountry.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmSelectRegionLanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(391, 134)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbxCountry)
        Me.Controls.Add(Me.lblSelectCountry)
        Me.Controls.Add(Me.btnLanguageExporter)
        Me.Controls.Add(Me.cbxLanguage)
        Me.Controls.Add(Me.cbxRegion)
        Me.Controls.Add(Me.lblSelectLanguage)
        Me.Controls.Add(Me.lblSelectRegion)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSelectRegionLanguage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Region and Language"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblSelectRegion As System.Windows.Forms.Label
    Friend WithEvents lblSelectLanguage As System.Windows.Forms.Label
    Friend WithEvents cbxRegion As System.Windows.Forms.ComboBox
    Friend WithEvents cbxLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents btnLanguageExporter As System.Windows.Forms.Button
    Friend WithEvents cbxCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectCountry As System.Windows.Forms.Label
End Class
