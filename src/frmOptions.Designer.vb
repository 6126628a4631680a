<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.grpProxySettings = New System.Windows.Forms.GroupBox()
        Me.txtProxyPort = New System.Windows.Forms.TextBox()
        Me.txtProxyHost = New System.Windows.Forms.TextBox()
        Me.lblProxyPort = New System.Windows.Forms.Label()
        Me.lblProxyAddress = New System.Windows.Forms.Label()
        Me.chkEnableProxy = New System.Windows.Forms.CheckBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpProxySettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpProxySettings
        '
        Me.grpProxySettings.Controls.Add(Me.txtProxyPort)
        Me.grpProxySettings.Controls.Add(Me.txtProxyHost)
        Me.grpProxySettings.Controls.Add(Me.lblProxyPort)
        Me.grpProxySettings.Controls.Add(Me.lblProxyAddress)
        Me.grpProxySettings.Location = New System.Drawing.Point(12, 42)
        Me.grpProxySettings.Name = "grpProxySettings"
        Me.grpProxySettings.Size = New System.Drawing.Size(259, 100)
        Me.grpProxySettings.TabIndex = 0
        Me.grpProxySettings.TabStop = False
        Me.grpProxySettings.Text = "Proxy Settings"
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Location = New System.Drawing.Point(60, 48)
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(46, 20)
        Me.txtProxyPort.TabIndex = 3
        Me.txtProxyPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProxyHost
        '
        Me.txtProxyHost.Location = New System.Drawing.Point(60, 22)
        Me.txtProxyHost.Name = "txtProxyHost"
        Me.txtProxyHost.Size = New System.Drawing.Size(183, 20)
        Me.txtProxyHost.TabIndex = 2
        '
        'lblProxyPort
        '
        Me.lblProxyPort.AutoSize = True
        Me.lblProxyPort.Location = New System.Drawing.Point(25, 51)
        Me.lblProxyPort.Name = "lblProxyPort"
        Me.lblProxyPort.Size = New System.Drawing.Size(29, 13)
        Me.lblProxyPort.TabIndex = 1
        Me.lblProxyPort.Text = "Port:"
        '
        'lblProxyAddress
        '
        Me.lblProxyAddress.AutoSize = True
        Me.lblProxyAddress.Location = New System.Drawing.Point(6, 25)
        Me.lblProxyAddress.Name = "lblProxyAddress"
        Me.lblProxyAddress.Size = New System.Drawing.Size(48, 13)
        Me.lblProxyAddress.TabIndex = 0
        Me.lblProxyAddress.Text = "Address:"
        '
        'chkEnableProxy
        '
        Me.chkEnableProxy.AutoSize = True
        Me.chkEnableProxy.Location = New System.Drawing.Point(12, 19)
        Me.chkEnableProxy.Name = "chkEnableProxy"
        Me.chkEnableProxy.Size = New System.Drawing.Size(88, 17)
        Me.chkEnableProxy.TabIndex = 1
        Me.chkEnableProxy.Text = "Enable Proxy"
        Me.chkEnableProxy.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(116, 152)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "Save"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(197, 152)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 187)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.chkEnableProxy)
        Me.Controls.Add(Me.grpProxySettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.grpProxySettings.ResumeLayout(False)
        Me.grpProxySettings.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpProxySettings As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableProxy As System.Windows.Forms.CheckBox
    Friend WithEvents lblProxyPort As System.Windows.Forms.Label
    Friend WithEvents lblProxyAddress As System.Windows.Forms.Label
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyHost As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
