<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddAccessory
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
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lvAccessories = New System.Windows.Forms.ListView()
        Me.colPartNumber = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.colDescription = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.colDatasheet = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.colPrice = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.colRecommended = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.colOptional = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.btnViewPdf = New System.Windows.Forms.Button()
        Me.colIncludedInDelivery = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(640, 345)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(102, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = true
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(532, 345)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(102, 23)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "Update"
        Me.btnAdd.UseVisualStyleBackColor = true
        '
        'lvAccessories
        '
        Me.lvAccessories.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lvAccessories.CheckBoxes = true
        Me.lvAccessories.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPartNumber, Me.colDescription, Me.colDatasheet, Me.colPrice, Me.colIncludedInDelivery, Me.colRecommended, Me.colOptional})
        Me.lvAccessories.FullRowSelect = true
        Me.lvAccessories.HideSelection = false
        Me.lvAccessories.Location = New System.Drawing.Point(12, 11)
        Me.lvAccessories.MultiSelect = false
        Me.lvAccessories.Name = "lvAccessories"
        Me.lvAccessories.Size = New System.Drawing.Size(730, 327)
        Me.lvAccessories.TabIndex = 2
        Me.lvAccessories.UseCompatibleStateImageBehavior = false
        Me.lvAccessories.View = System.Windows.Forms.View.Details
        '
        'colPartNumber
        '
        Me.colPartNumber.Text = "PartNumber"
        Me.colPartNumber.Width = 104
        '
        'colDescription
        '
        Me.colDescription.Text = "Description"
        Me.colDescription.Width = 287
        '
        'colDatasheet
        '
        Me.colDatasheet.Text = "Datasheet"
        Me.colDatasheet.Width = 126
        '
        'colPrice
        '
        Me.colPrice.Text = "List Price"
        Me.colPrice.Width = 101
        '
        'colRecommended
        '
        Me.colRecommended.DisplayIndex = 4
        Me.colRecommended.Text = "Recommended"
        Me.colRecommended.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colRecommended.Width = 120
        '
        'colOptional
        '
        Me.colOptional.DisplayIndex = 5
        Me.colOptional.Text = "Optional"
        Me.colOptional.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colOptional.Width = 80
        '
        'btnViewPdf
        '
        Me.btnViewPdf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnViewPdf.Location = New System.Drawing.Point(12, 344)
        Me.btnViewPdf.Name = "btnViewPdf"
        Me.btnViewPdf.Size = New System.Drawing.Size(109, 23)
        Me.btnViewPdf.TabIndex = 3
        Me.btnViewPdf.Text = "View PDF"
        Me.btnViewPdf.UseVisualStyleBackColor = true
        '
        'colIncludedInDelivery
        '
        Me.colIncludedInDelivery.Text = "Included in Delivery"
        Me.colIncludedInDelivery.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colIncludedInDelivery.Width = 120
        '
        'frmAddAccessory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 380)
        Me.ControlBox = false
        Me.Controls.Add(Me.btnViewPdf)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lvAccessories)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmAddAccessory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Accessory"
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lvAccessories As System.Windows.Forms.ListView
    Friend WithEvents colPartNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPrice As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDatasheet As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnViewPdf As System.Windows.Forms.Button
    Friend WithEvents colRecommended As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOptional As System.Windows.Forms.ColumnHeader
    Friend WithEvents colIncludedInDelivery As ColumnHeader
End Class
