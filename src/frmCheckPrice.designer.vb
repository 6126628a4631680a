<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckPrice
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
        Me.lblMfgPartNumber = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        Me.dateActive = New System.Windows.Forms.DateTimePicker()
        Me.btnCheckPrice = New System.Windows.Forms.Button()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.txtActiveDate = New System.Windows.Forms.TextBox()
        Me.lblActiveDate = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMfgPartNumber
        '
        Me.lblMfgPartNumber.AutoSize = True
        Me.lblMfgPartNumber.Location = New System.Drawing.Point(13, 25)
        Me.lblMfgPartNumber.Name = "lblMfgPartNumber"
        Me.lblMfgPartNumber.Size = New System.Drawing.Size(64, 13)
        Me.lblMfgPartNumber.TabIndex = 0
        Me.lblMfgPartNumber.Text = "Partnumber:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(44, 54)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(33, 13)
        Me.lblDate.TabIndex = 1
        Me.lblDate.Text = "Date:"
        '
        'txtPartNumber
        '
        Me.txtPartNumber.Location = New System.Drawing.Point(83, 22)
        Me.txtPartNumber.Name = "txtPartNumber"
        Me.txtPartNumber.Size = New System.Drawing.Size(200, 20)
        Me.txtPartNumber.TabIndex = 2
        '
        'dateActive
        '
        Me.dateActive.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateActive.Location = New System.Drawing.Point(83, 50)
        Me.dateActive.Name = "dateActive"
        Me.dateActive.Size = New System.Drawing.Size(121, 20)
        Me.dateActive.TabIndex = 3
        '
        'btnCheckPrice
        '
        Me.btnCheckPrice.Location = New System.Drawing.Point(83, 85)
        Me.btnCheckPrice.Name = "btnCheckPrice"
        Me.btnCheckPrice.Size = New System.Drawing.Size(75, 23)
        Me.btnCheckPrice.TabIndex = 4
        Me.btnCheckPrice.Text = "Check Price"
        Me.btnCheckPrice.UseVisualStyleBackColor = True
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(83, 123)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.ReadOnly = True
        Me.txtPrice.Size = New System.Drawing.Size(88, 20)
        Me.txtPrice.TabIndex = 6
        '
        'lblPrice
        '
        Me.lblPrice.AutoSize = True
        Me.lblPrice.Location = New System.Drawing.Point(43, 126)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(34, 13)
        Me.lblPrice.TabIndex = 5
        Me.lblPrice.Text = "Price:"
        '
        'txtActiveDate
        '
        Me.txtActiveDate.Location = New System.Drawing.Point(83, 149)
        Me.txtActiveDate.Name = "txtActiveDate"
        Me.txtActiveDate.ReadOnly = True
        Me.txtActiveDate.Size = New System.Drawing.Size(88, 20)
        Me.txtActiveDate.TabIndex = 8
        '
        'lblActiveDate
        '
        Me.lblActiveDate.AutoSize = True
        Me.lblActiveDate.Location = New System.Drawing.Point(11, 152)
        Me.lblActiveDate.Name = "lblActiveDate"
        Me.lblActiveDate.Size = New System.Drawing.Size(66, 13)
        Me.lblActiveDate.TabIndex = 7
        Me.lblActiveDate.Text = "Active Date:"
        '
        'frmCheckPrice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 197)
        Me.Controls.Add(Me.txtActiveDate)
        Me.Controls.Add(Me.lblActiveDate)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.lblPrice)
        Me.Controls.Add(Me.btnCheckPrice)
        Me.Controls.Add(Me.dateActive)
        Me.Controls.Add(Me.txtPartNumber)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblMfgPartNumber)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCheckPrice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check Price"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMfgPartNumber As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtPartNumber As System.Windows.Forms.TextBox
    Friend WithEvents dateActive As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCheckPrice As System.Windows.Forms.Button
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents txtActiveDate As System.Windows.Forms.TextBox
    Friend WithEvents lblActiveDate As System.Windows.Forms.Label
End Class
