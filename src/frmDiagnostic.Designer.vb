<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiagnostic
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
        Me.dgvValves = New System.Windows.Forms.DataGridView()
        Me.dgvGroups = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotalValves = New System.Windows.Forms.TextBox()
        Me.txtGroupCount = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkIncludeBodySize = New System.Windows.Forms.CheckBox()
        Me.dgvGroupDisplayTest = New System.Windows.Forms.DataGridView()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtFlow = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCv = New System.Windows.Forms.TextBox()
        Me.btnShowRecommended = New System.Windows.Forms.Button()
        CType(Me.dgvValves, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvGroupDisplayTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvValves
        '
        Me.dgvValves.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvValves.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvValves.Location = New System.Drawing.Point(6, 34)
        Me.dgvValves.Name = "dgvValves"
        Me.dgvValves.Size = New System.Drawing.Size(973, 373)
        Me.dgvValves.TabIndex = 0
        '
        'dgvGroups
        '
        Me.dgvGroups.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGroups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroups.Location = New System.Drawing.Point(7, 453)
        Me.dgvGroups.Name = "dgvGroups"
        Me.dgvGroups.Size = New System.Drawing.Size(972, 167)
        Me.dgvGroups.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Current Valves"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 433)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Current Groups"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(829, 416)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Totals:"
        '
        'txtTotalValves
        '
        Me.txtTotalValves.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalValves.Location = New System.Drawing.Point(874, 413)
        Me.txtTotalValves.Name = "txtTotalValves"
        Me.txtTotalValves.ReadOnly = True
        Me.txtTotalValves.Size = New System.Drawing.Size(105, 20)
        Me.txtTotalValves.TabIndex = 5
        Me.txtTotalValves.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroupCount
        '
        Me.txtGroupCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGroupCount.Location = New System.Drawing.Point(873, 626)
        Me.txtGroupCount.Name = "txtGroupCount"
        Me.txtGroupCount.ReadOnly = True
        Me.txtGroupCount.Size = New System.Drawing.Size(132, 20)
        Me.txtGroupCount.TabIndex = 7
        Me.txtGroupCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(828, 629)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Totals:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(995, 543)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnShowRecommended)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.txtCv)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.txtFlow)
        Me.TabPage2.Controls.Add(Me.chkIncludeBodySize)
        Me.TabPage2.Controls.Add(Me.dgvGroupDisplayTest)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(987, 517)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Valve Groups With Cv/Kvs"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkIncludeBodySize
        '
        Me.chkIncludeBodySize.AutoSize = True
        Me.chkIncludeBodySize.Location = New System.Drawing.Point(8, 8)
        Me.chkIncludeBodySize.Name = "chkIncludeBodySize"
        Me.chkIncludeBodySize.Size = New System.Drawing.Size(111, 17)
        Me.chkIncludeBodySize.TabIndex = 1
        Me.chkIncludeBodySize.Text = "Include Body Size"
        Me.chkIncludeBodySize.UseVisualStyleBackColor = True
        '
        'dgvGroupDisplayTest
        '
        Me.dgvGroupDisplayTest.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGroupDisplayTest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroupDisplayTest.Location = New System.Drawing.Point(8, 32)
        Me.dgvGroupDisplayTest.Name = "dgvGroupDisplayTest"
        Me.dgvGroupDisplayTest.Size = New System.Drawing.Size(971, 477)
        Me.dgvGroupDisplayTest.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtTotalValves)
        Me.TabPage1.Controls.Add(Me.dgvValves)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtGroupCount)
        Me.TabPage1.Controls.Add(Me.dgvGroups)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(987, 517)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Valve Bodies With Details"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtFlow
        '
        Me.txtFlow.Location = New System.Drawing.Point(177, 6)
        Me.txtFlow.Name = "txtFlow"
        Me.txtFlow.Size = New System.Drawing.Size(62, 20)
        Me.txtFlow.TabIndex = 2
        Me.txtFlow.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(139, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Flow:"
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(262, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Cv/Kvs:"
        Me.Label6.Visible = False
        '
        'txtCv
        '
        Me.txtCv.Location = New System.Drawing.Point(314, 6)
        Me.txtCv.Name = "txtCv"
        Me.txtCv.Size = New System.Drawing.Size(62, 20)
        Me.txtCv.TabIndex = 4
        Me.txtCv.Visible = False
        '
        'btnShowRecommended
        '
        Me.btnShowRecommended.Location = New System.Drawing.Point(447, 5)
        Me.btnShowRecommended.Name = "btnShowRecommended"
        Me.btnShowRecommended.Size = New System.Drawing.Size(125, 23)
        Me.btnShowRecommended.TabIndex = 6
        Me.btnShowRecommended.Text = "Show Recommended"
        Me.btnShowRecommended.UseVisualStyleBackColor = True
        Me.btnShowRecommended.Visible = False
        '
        'frmDiagnostic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(995, 543)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmDiagnostic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvirix PSST - Diagnostic Data"
        CType(Me.dgvValves, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvGroupDisplayTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvValves As System.Windows.Forms.DataGridView
    Friend WithEvents dgvGroups As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotalValves As System.Windows.Forms.TextBox
    Friend WithEvents txtGroupCount As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvGroupDisplayTest As System.Windows.Forms.DataGridView
    Friend WithEvents chkIncludeBodySize As System.Windows.Forms.CheckBox
    Friend WithEvents btnShowRecommended As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCv As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFlow As System.Windows.Forms.TextBox
End Class
