<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSteamCalculation
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFlowQm = New System.Windows.Forms.Label()
        Me.txtQm = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtP1 = New System.Windows.Forms.TextBox()
        Me.lblInlet = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtP2 = New System.Windows.Forms.TextBox()
        Me.lblOutlet = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDp = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtGamma = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtFGamma = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtXt = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtt1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTemp1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtR = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtV1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtRho1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtV2 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtRho2 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtKv = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtMinDn = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtQv = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblFlowQm
        '
        Me.lblFlowQm.Location = New System.Drawing.Point(33, 13)
        Me.lblFlowQm.Name = "lblFlowQm"
        Me.lblFlowQm.Size = New System.Drawing.Size(100, 13)
        Me.lblFlowQm.TabIndex = 0
        Me.lblFlowQm.Text = "Flow (Qm)"
        Me.lblFlowQm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtQm
        '
        Me.txtQm.Location = New System.Drawing.Point(136, 10)
        Me.txtQm.Name = "txtQm"
        Me.txtQm.Size = New System.Drawing.Size(53, 20)
        Me.txtQm.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(195, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "kg/h"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(195, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "bar"
        '
        'txtP1
        '
        Me.txtP1.Location = New System.Drawing.Point(136, 36)
        Me.txtP1.Name = "txtP1"
        Me.txtP1.Size = New System.Drawing.Size(53, 20)
        Me.txtP1.TabIndex = 4
        '
        'lblInlet
        '
        Me.lblInlet.Location = New System.Drawing.Point(14, 39)
        Me.lblInlet.Name = "lblInlet"
        Me.lblInlet.Size = New System.Drawing.Size(120, 13)
        Me.lblInlet.TabIndex = 3
        Me.lblInlet.Text = "Inlet Pressure (p1)"
        Me.lblInlet.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(195, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "bar"
        '
        'txtP2
        '
        Me.txtP2.Location = New System.Drawing.Point(136, 62)
        Me.txtP2.Name = "txtP2"
        Me.txtP2.Size = New System.Drawing.Size(53, 20)
        Me.txtP2.TabIndex = 7
        '
        'lblOutlet
        '
        Me.lblOutlet.Location = New System.Drawing.Point(14, 65)
        Me.lblOutlet.Name = "lblOutlet"
        Me.lblOutlet.Size = New System.Drawing.Size(120, 13)
        Me.lblOutlet.TabIndex = 6
        Me.lblOutlet.Text = "Outlet Pressure (p2)"
        Me.lblOutlet.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(195, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "bar"
        '
        'txtDp
        '
        Me.txtDp.Location = New System.Drawing.Point(136, 164)
        Me.txtDp.Name = "txtDp"
        Me.txtDp.ReadOnly = True
        Me.txtDp.Size = New System.Drawing.Size(53, 20)
        Me.txtDp.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(112, 167)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Dp"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(136, 190)
        Me.txtX.Name = "txtX"
        Me.txtX.ReadOnly = True
        Me.txtX.Size = New System.Drawing.Size(53, 20)
        Me.txtX.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(119, 193)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "X"
        '
        'txtGamma
        '
        Me.txtGamma.Location = New System.Drawing.Point(136, 216)
        Me.txtGamma.Name = "txtGamma"
        Me.txtGamma.ReadOnly = True
        Me.txtGamma.Size = New System.Drawing.Size(53, 20)
        Me.txtGamma.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(121, 219)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "y"
        '
        'txtFGamma
        '
        Me.txtFGamma.Location = New System.Drawing.Point(136, 242)
        Me.txtFGamma.Name = "txtFGamma"
        Me.txtFGamma.ReadOnly = True
        Me.txtFGamma.Size = New System.Drawing.Size(53, 20)
        Me.txtFGamma.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(115, 245)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Fy"
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(136, 268)
        Me.txtY.Name = "txtY"
        Me.txtY.ReadOnly = True
        Me.txtY.Size = New System.Drawing.Size(53, 20)
        Me.txtY.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(119, 271)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Y"
        '
        'txtXt
        '
        Me.txtXt.Location = New System.Drawing.Point(136, 294)
        Me.txtXt.Name = "txtXt"
        Me.txtXt.ReadOnly = True
        Me.txtXt.Size = New System.Drawing.Size(53, 20)
        Me.txtXt.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(116, 297)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Xt"
        '
        'txtt1
        '
        Me.txtt1.Location = New System.Drawing.Point(136, 320)
        Me.txtt1.Name = "txtt1"
        Me.txtt1.ReadOnly = True
        Me.txtt1.Size = New System.Drawing.Size(53, 20)
        Me.txtt1.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(117, 323)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "t1"
        '
        'txtTemp1
        '
        Me.txtTemp1.Location = New System.Drawing.Point(136, 346)
        Me.txtTemp1.Name = "txtTemp1"
        Me.txtTemp1.ReadOnly = True
        Me.txtTemp1.Size = New System.Drawing.Size(53, 20)
        Me.txtTemp1.TabIndex = 25
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(113, 349)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "T1"
        '
        'txtR
        '
        Me.txtR.Location = New System.Drawing.Point(136, 372)
        Me.txtR.Name = "txtR"
        Me.txtR.ReadOnly = True
        Me.txtR.Size = New System.Drawing.Size(53, 20)
        Me.txtR.TabIndex = 27
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(118, 375)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "R"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(195, 323)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 13)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "C"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(195, 349)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 13)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "K"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(195, 375)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Kpm/Kg"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(368, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "m³/kg" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtV1
        '
        Me.txtV1.Location = New System.Drawing.Point(309, 10)
        Me.txtV1.Name = "txtV1"
        Me.txtV1.ReadOnly = True
        Me.txtV1.Size = New System.Drawing.Size(53, 20)
        Me.txtV1.TabIndex = 32
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(284, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(19, 13)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "v1"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(368, 39)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 13)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "kg/m³"
        '
        'txtRho1
        '
        Me.txtRho1.Location = New System.Drawing.Point(309, 36)
        Me.txtRho1.Name = "txtRho1"
        Me.txtRho1.ReadOnly = True
        Me.txtRho1.Size = New System.Drawing.Size(53, 20)
        Me.txtRho1.TabIndex = 35
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(287, 39)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 13)
        Me.Label23.TabIndex = 34
        Me.Label23.Text = "r1"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(368, 68)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 13)
        Me.Label24.TabIndex = 39
        Me.Label24.Text = "m³/kg" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtV2
        '
        Me.txtV2.Location = New System.Drawing.Point(309, 65)
        Me.txtV2.Name = "txtV2"
        Me.txtV2.ReadOnly = True
        Me.txtV2.Size = New System.Drawing.Size(53, 20)
        Me.txtV2.TabIndex = 38
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(284, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(19, 13)
        Me.Label25.TabIndex = 37
        Me.Label25.Text = "v2"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(368, 94)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 13)
        Me.Label26.TabIndex = 42
        Me.Label26.Text = "kg/m³" & vbCrLf
        '
        'txtRho2
        '
        Me.txtRho2.Location = New System.Drawing.Point(309, 91)
        Me.txtRho2.Name = "txtRho2"
        Me.txtRho2.ReadOnly = True
        Me.txtRho2.Size = New System.Drawing.Size(53, 20)
        Me.txtRho2.TabIndex = 41
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(287, 94)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 13)
        Me.Label27.TabIndex = 40
        Me.Label27.Text = "r2"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(368, 167)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 13)
        Me.Label28.TabIndex = 45
        Me.Label28.Text = "m³/h" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtKv
        '
        Me.txtKv.Location = New System.Drawing.Point(309, 164)
        Me.txtKv.Name = "txtKv"
        Me.txtKv.ReadOnly = True
        Me.txtKv.Size = New System.Drawing.Size(53, 20)
        Me.txtKv.TabIndex = 44
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(282, 167)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 13)
        Me.Label29.TabIndex = 43
        Me.Label29.Text = "Kv"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(368, 197)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(23, 13)
        Me.Label30.TabIndex = 48
        Me.Label30.Text = "mm"
        '
        'txtMinDn
        '
        Me.txtMinDn.Location = New System.Drawing.Point(309, 194)
        Me.txtMinDn.Name = "txtMinDn"
        Me.txtMinDn.ReadOnly = True
        Me.txtMinDn.Size = New System.Drawing.Size(53, 20)
        Me.txtMinDn.TabIndex = 47
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(236, 197)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(67, 13)
        Me.Label31.TabIndex = 46
        Me.Label31.Text = "Minimum DN"
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(113, 88)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(75, 23)
        Me.btnCalc.TabIndex = 49
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(368, 120)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 13)
        Me.Label32.TabIndex = 52
        Me.Label32.Text = "m³/h" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtQv
        '
        Me.txtQv.Location = New System.Drawing.Point(309, 117)
        Me.txtQv.Name = "txtQv"
        Me.txtQv.ReadOnly = True
        Me.txtQv.Size = New System.Drawing.Size(53, 20)
        Me.txtQv.TabIndex = 51
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(282, 120)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(21, 13)
        Me.Label33.TabIndex = 50
        Me.Label33.Text = "Qv"
        '
        'frmSteamCalculation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 432)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtQv)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtMinDn)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtKv)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtRho2)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtV2)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtRho1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtV1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtR)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtTemp1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtt1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtXt)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtY)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtFGamma)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtGamma)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtX)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDp)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtP2)
        Me.Controls.Add(Me.lblOutlet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtP1)
        Me.Controls.Add(Me.lblInlet)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtQm)
        Me.Controls.Add(Me.lblFlowQm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSteamCalculation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Steam Calculation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFlowQm As System.Windows.Forms.Label
    Friend WithEvents txtQm As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtP1 As System.Windows.Forms.TextBox
    Friend WithEvents lblInlet As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtP2 As System.Windows.Forms.TextBox
    Friend WithEvents lblOutlet As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDp As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtGamma As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFGamma As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtXt As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtt1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtTemp1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtR As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtV1 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtRho1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtV2 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtRho2 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtKv As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtMinDn As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtQv As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
End Class
