<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPivEnergyModelingTool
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPivEnergyModelingTool))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUploadWeatherTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditScheduleCustomerInformation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.nudInflation = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.nudUtility = New System.Windows.Forms.NumericUpDown()
        Me.nudPiCost = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudPdCost = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.nudTotalSizeOfChillers = New System.Windows.Forms.NumericUpDown()
        Me.nudQuantityOfChillers = New System.Windows.Forms.NumericUpDown()
        Me.cbxTypeOfChillers = New System.Windows.Forms.ComboBox()
        Me.nudDeltaTHeating = New System.Windows.Forms.NumericUpDown()
        Me.nudIasHeating = New System.Windows.Forms.NumericUpDown()
        Me.nudDeltaTCooling = New System.Windows.Forms.NumericUpDown()
        Me.nudIasCooling = New System.Windows.Forms.NumericUpDown()
        Me.nudHeatingGPM = New System.Windows.Forms.NumericUpDown()
        Me.nudSasHeating = New System.Windows.Forms.NumericUpDown()
        Me.nudSasCooling = New System.Windows.Forms.NumericUpDown()
        Me.nudCoolingGPM = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.lnkModifyCooling = New System.Windows.Forms.LinkLabel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cbxZone = New System.Windows.Forms.ComboBox()
        Me.optConstantOA = New System.Windows.Forms.RadioButton()
        Me.optVariableOA = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxBuildingType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxCity = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudAnnualKwh = New System.Windows.Forms.NumericUpDown()
        Me.lnkEnergyValue = New System.Windows.Forms.LinkLabel()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtChillerDollars = New System.Windows.Forms.TextBox()
        Me.txtChillerBtuh = New System.Windows.Forms.TextBox()
        Me.txtChwDollars = New System.Windows.Forms.TextBox()
        Me.txtChwBtuh = New System.Windows.Forms.TextBox()
        Me.txtTotalPercent = New System.Windows.Forms.TextBox()
        Me.txtInflationValue = New System.Windows.Forms.TextBox()
        Me.txtTotalDollars = New System.Windows.Forms.TextBox()
        Me.txtCondenserDollars = New System.Windows.Forms.TextBox()
        Me.txtCondenserBtuh = New System.Windows.Forms.TextBox()
        Me.txtSavingsHeatingGpm = New System.Windows.Forms.TextBox()
        Me.txtPiHeatingGpm = New System.Windows.Forms.TextBox()
        Me.txtHeatingBtuh = New System.Windows.Forms.TextBox()
        Me.txtSavingsCoolingGpm = New System.Windows.Forms.TextBox()
        Me.txtPiCoolingGpm = New System.Windows.Forms.TextBox()
        Me.txtCoolingBtuh = New System.Windows.Forms.TextBox()
        Me.txtLeed = New System.Windows.Forms.TextBox()
        Me.txtPdCoolingDegrees = New System.Windows.Forms.TextBox()
        Me.txtChillerKwh = New System.Windows.Forms.TextBox()
        Me.txtChwKwh = New System.Windows.Forms.TextBox()
        Me.txtRoiYears = New System.Windows.Forms.TextBox()
        Me.txtTotalKwh = New System.Windows.Forms.TextBox()
        Me.txtCondenserKwh = New System.Windows.Forms.TextBox()
        Me.txtPdHeatingGpm = New System.Windows.Forms.TextBox()
        Me.txtHeatingDollars = New System.Windows.Forms.TextBox()
        Me.txtHeatingKwh = New System.Windows.Forms.TextBox()
        Me.txtPdCoolingGpm = New System.Windows.Forms.TextBox()
        Me.txtCoolingDollars = New System.Windows.Forms.TextBox()
        Me.txtCoolingKwh = New System.Windows.Forms.TextBox()
        Me.lnkViewDetails = New System.Windows.Forms.LinkLabel()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.pbPieChartCooling = New System.Windows.Forms.PictureBox()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.txtDisclaimer = New System.Windows.Forms.TextBox()
        Me.pbOutsideAirCooling = New System.Windows.Forms.PictureBox()
        Me.pbSkinCooling = New System.Windows.Forms.PictureBox()
        Me.pbPlugCooling = New System.Windows.Forms.PictureBox()
        Me.pbPeopleCooling = New System.Windows.Forms.PictureBox()
        Me.pbLightingCooling = New System.Windows.Forms.PictureBox()
        Me.lblOutsideAirCooling = New System.Windows.Forms.Label()
        Me.lblSkinCooling = New System.Windows.Forms.Label()
        Me.lblPlugCooling = New System.Windows.Forms.Label()
        Me.lblPeopleCooling = New System.Windows.Forms.Label()
        Me.lblLightingCooling = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.pbPieChartHeating = New System.Windows.Forms.PictureBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblLightingHeating = New System.Windows.Forms.Label()
        Me.lblPeopleHeating = New System.Windows.Forms.Label()
        Me.lblPlugHeating = New System.Windows.Forms.Label()
        Me.lblSkinHeating = New System.Windows.Forms.Label()
        Me.lblOutsideAirHeating = New System.Windows.Forms.Label()
        Me.pbLightingHeating = New System.Windows.Forms.PictureBox()
        Me.pbPeopleHeating = New System.Windows.Forms.PictureBox()
        Me.pbPlugHeating = New System.Windows.Forms.PictureBox()
        Me.pbSkinHeating = New System.Windows.Forms.PictureBox()
        Me.pbOutsideAirHeating = New System.Windows.Forms.PictureBox()
        Me.lnkModifyHeating = New System.Windows.Forms.LinkLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtTotalBtuh = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.nudInflation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPiCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPdCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTotalSizeOfChillers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQuantityOfChillers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDeltaTHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIasHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDeltaTCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIasCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHeatingGPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSasHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSasCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCoolingGPM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudAnnualKwh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPieChartCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbOutsideAirCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSkinCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPlugCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPeopleCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLightingCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPieChartHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLightingHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPeopleHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPlugHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSkinHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbOutsideAirHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(999, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuLoad, Me.mnuUploadWeatherTable, Me.mnuEditScheduleCustomerInformation, Me.mnuPrint, Me.mnuExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(275, 22)
        Me.mnuSave.Text = "Save..."
        '
        'mnuLoad
        '
        Me.mnuLoad.Name = "mnuLoad"
        Me.mnuLoad.Size = New System.Drawing.Size(275, 22)
        Me.mnuLoad.Text = "Open..."
        '
        'mnuUploadWeatherTable
        '
        Me.mnuUploadWeatherTable.Name = "mnuUploadWeatherTable"
        Me.mnuUploadWeatherTable.Size = New System.Drawing.Size(275, 22)
        Me.mnuUploadWeatherTable.Text = "Upload Weather Table..."
        '
        'mnuEditScheduleCustomerInformation
        '
        Me.mnuEditScheduleCustomerInformation.Name = "mnuEditScheduleCustomerInformation"
        Me.mnuEditScheduleCustomerInformation.Size = New System.Drawing.Size(275, 22)
        Me.mnuEditScheduleCustomerInformation.Text = "Edit Schedule Customer Information..."
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(275, 22)
        Me.mnuPrint.Text = "Print..."
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(275, 22)
        Me.mnuExit.Text = "Exit..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(145, 22)
        Me.mnuAbout.Text = "Instructions..."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(955, 154)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(15, 13)
        Me.Label32.TabIndex = 55
        Me.Label32.Text = "%"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(784, 154)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(98, 13)
        Me.Label31.TabIndex = 53
        Me.Label31.Text = "Price Inflation/Year"
        '
        'nudInflation
        '
        Me.nudInflation.Location = New System.Drawing.Point(888, 152)
        Me.nudInflation.Name = "nudInflation"
        Me.nudInflation.Size = New System.Drawing.Size(61, 20)
        Me.nudInflation.TabIndex = 54
        Me.nudInflation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudInflation.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(87, 35)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(31, 13)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "Total"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(707, 154)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(47, 13)
        Me.Label30.TabIndex = 52
        Me.Label30.Text = "$/KW/h"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(150, 113)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(35, 13)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "R.O.I."
        '
        'nudUtility
        '
        Me.nudUtility.DecimalPlaces = 3
        Me.nudUtility.Location = New System.Drawing.Point(640, 152)
        Me.nudUtility.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudUtility.Name = "nudUtility"
        Me.nudUtility.Size = New System.Drawing.Size(61, 20)
        Me.nudUtility.TabIndex = 51
        Me.nudUtility.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUtility.Value = New Decimal(New Integer() {12, 0, 0, 131072})
        '
        'nudPiCost
        '
        Me.nudPiCost.Location = New System.Drawing.Point(888, 126)
        Me.nudPiCost.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudPiCost.Name = "nudPiCost"
        Me.nudPiCost.Size = New System.Drawing.Size(61, 20)
        Me.nudPiCost.TabIndex = 49
        Me.nudPiCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudPiCost.ThousandsSeparator = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(849, 128)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 13)
        Me.Label29.TabIndex = 48
        Me.Label29.Text = "PIV $"
        '
        'nudPdCost
        '
        Me.nudPdCost.Location = New System.Drawing.Point(782, 126)
        Me.nudPdCost.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudPdCost.Name = "nudPdCost"
        Me.nudPdCost.Size = New System.Drawing.Size(61, 20)
        Me.nudPdCost.TabIndex = 47
        Me.nudPdCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudPdCost.ThousandsSeparator = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(663, 128)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(113, 13)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Pressure Dependent $"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(817, 100)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 13)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "Tons"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(194, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(44, 13)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = "Heating"
        '
        'nudTotalSizeOfChillers
        '
        Me.nudTotalSizeOfChillers.Location = New System.Drawing.Point(747, 98)
        Me.nudTotalSizeOfChillers.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudTotalSizeOfChillers.Name = "nudTotalSizeOfChillers"
        Me.nudTotalSizeOfChillers.Size = New System.Drawing.Size(61, 20)
        Me.nudTotalSizeOfChillers.TabIndex = 43
        Me.nudTotalSizeOfChillers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTotalSizeOfChillers.ThousandsSeparator = True
        '
        'nudQuantityOfChillers
        '
        Me.nudQuantityOfChillers.Location = New System.Drawing.Point(747, 72)
        Me.nudQuantityOfChillers.Name = "nudQuantityOfChillers"
        Me.nudQuantityOfChillers.Size = New System.Drawing.Size(61, 20)
        Me.nudQuantityOfChillers.TabIndex = 40
        Me.nudQuantityOfChillers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxTypeOfChillers
        '
        Me.cbxTypeOfChillers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTypeOfChillers.FormattingEnabled = True
        Me.cbxTypeOfChillers.Items.AddRange(New Object() {"Air Cooled", "Water Cooled"})
        Me.cbxTypeOfChillers.Location = New System.Drawing.Point(843, 71)
        Me.cbxTypeOfChillers.Name = "cbxTypeOfChillers"
        Me.cbxTypeOfChillers.Size = New System.Drawing.Size(94, 21)
        Me.cbxTypeOfChillers.TabIndex = 41
        '
        'nudDeltaTHeating
        '
        Me.nudDeltaTHeating.Location = New System.Drawing.Point(876, 46)
        Me.nudDeltaTHeating.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudDeltaTHeating.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDeltaTHeating.Name = "nudDeltaTHeating"
        Me.nudDeltaTHeating.Size = New System.Drawing.Size(61, 20)
        Me.nudDeltaTHeating.TabIndex = 37
        Me.nudDeltaTHeating.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDeltaTHeating.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'nudIasHeating
        '
        Me.nudIasHeating.Location = New System.Drawing.Point(876, 20)
        Me.nudIasHeating.Name = "nudIasHeating"
        Me.nudIasHeating.Size = New System.Drawing.Size(61, 20)
        Me.nudIasHeating.TabIndex = 30
        Me.nudIasHeating.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIasHeating.Value = New Decimal(New Integer() {68, 0, 0, 0})
        '
        'nudDeltaTCooling
        '
        Me.nudDeltaTCooling.Location = New System.Drawing.Point(747, 46)
        Me.nudDeltaTCooling.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudDeltaTCooling.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDeltaTCooling.Name = "nudDeltaTCooling"
        Me.nudDeltaTCooling.Size = New System.Drawing.Size(61, 20)
        Me.nudDeltaTCooling.TabIndex = 34
        Me.nudDeltaTCooling.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDeltaTCooling.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'nudIasCooling
        '
        Me.nudIasCooling.Location = New System.Drawing.Point(747, 20)
        Me.nudIasCooling.Name = "nudIasCooling"
        Me.nudIasCooling.Size = New System.Drawing.Size(61, 20)
        Me.nudIasCooling.TabIndex = 27
        Me.nudIasCooling.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIasCooling.Value = New Decimal(New Integer() {72, 0, 0, 0})
        '
        'nudHeatingGPM
        '
        Me.nudHeatingGPM.Location = New System.Drawing.Point(387, 72)
        Me.nudHeatingGPM.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudHeatingGPM.Name = "nudHeatingGPM"
        Me.nudHeatingGPM.Size = New System.Drawing.Size(61, 20)
        Me.nudHeatingGPM.TabIndex = 13
        Me.nudHeatingGPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudHeatingGPM.ThousandsSeparator = True
        '
        'nudSasHeating
        '
        Me.nudSasHeating.Location = New System.Drawing.Point(387, 98)
        Me.nudSasHeating.Name = "nudSasHeating"
        Me.nudSasHeating.Size = New System.Drawing.Size(61, 20)
        Me.nudSasHeating.TabIndex = 20
        Me.nudSasHeating.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSasHeating.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'nudSasCooling
        '
        Me.nudSasCooling.Location = New System.Drawing.Point(220, 98)
        Me.nudSasCooling.Name = "nudSasCooling"
        Me.nudSasCooling.Size = New System.Drawing.Size(61, 20)
        Me.nudSasCooling.TabIndex = 17
        Me.nudSasCooling.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSasCooling.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'nudCoolingGPM
        '
        Me.nudCoolingGPM.Location = New System.Drawing.Point(220, 72)
        Me.nudCoolingGPM.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudCoolingGPM.Name = "nudCoolingGPM"
        Me.nudCoolingGPM.Size = New System.Drawing.Size(61, 20)
        Me.nudCoolingGPM.TabIndex = 10
        Me.nudCoolingGPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCoolingGPM.ThousandsSeparator = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(943, 47)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 13)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "°F"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(840, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 13)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "Heat"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(814, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 13)
        Me.Label25.TabIndex = 35
        Me.Label25.Text = "°F"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(713, 48)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 13)
        Me.Label26.TabIndex = 33
        Me.Label26.Text = "Cool"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(943, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 13)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "°F"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(840, 22)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 13)
        Me.Label22.TabIndex = 29
        Me.Label22.Text = "Heat"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(814, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 13)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "°F"
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(842, 460)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(75, 23)
        Me.btnCalculate.TabIndex = 5
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'lnkModifyCooling
        '
        Me.lnkModifyCooling.AutoSize = True
        Me.lnkModifyCooling.Location = New System.Drawing.Point(223, 172)
        Me.lnkModifyCooling.Name = "lnkModifyCooling"
        Me.lnkModifyCooling.Size = New System.Drawing.Size(101, 13)
        Me.lnkModifyCooling.TabIndex = 11
        Me.lnkModifyCooling.TabStop = True
        Me.lnkModifyCooling.Text = "Modify Percentages"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(713, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(28, 13)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "Cool"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(454, 100)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "°F"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(130, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Cooling"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(287, 100)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "°F"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(454, 74)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "GPM"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 139)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(170, 13)
        Me.Label45.TabIndex = 12
        Me.Label45.Text = "Possible LEED Points Qualification"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(287, 74)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "GPM"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(302, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(127, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "or Enter Zip/Postal Code:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(560, 154)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "11. Utility Cost"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(560, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 13)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "10. Installation Cost"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(560, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "9. Total Size of Chillers"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(560, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(154, 13)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "8. Quantity and Type of Chillers"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(560, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "6. Indoor Ambient Setpoint"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(560, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "7. Design Water ΔT"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Controls.Add(Me.Label51)
        Me.GroupBox1.Controls.Add(Me.txtZip)
        Me.GroupBox1.Controls.Add(Me.Label60)
        Me.GroupBox1.Controls.Add(Me.Label59)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.nudInflation)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.nudUtility)
        Me.GroupBox1.Controls.Add(Me.nudPiCost)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.nudPdCost)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.nudTotalSizeOfChillers)
        Me.GroupBox1.Controls.Add(Me.nudQuantityOfChillers)
        Me.GroupBox1.Controls.Add(Me.cbxTypeOfChillers)
        Me.GroupBox1.Controls.Add(Me.nudDeltaTHeating)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.nudIasHeating)
        Me.GroupBox1.Controls.Add(Me.cbxZone)
        Me.GroupBox1.Controls.Add(Me.nudDeltaTCooling)
        Me.GroupBox1.Controls.Add(Me.nudIasCooling)
        Me.GroupBox1.Controls.Add(Me.nudHeatingGPM)
        Me.GroupBox1.Controls.Add(Me.nudSasHeating)
        Me.GroupBox1.Controls.Add(Me.nudSasCooling)
        Me.GroupBox1.Controls.Add(Me.nudCoolingGPM)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.optConstantOA)
        Me.GroupBox1.Controls.Add(Me.optVariableOA)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cbxBuildingType)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cbxCity)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.nudAnnualKwh)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 75)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(975, 207)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Application Data"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(903, 180)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(30, 13)
        Me.Label52.TabIndex = 58
        Me.Label52.Text = "kWh"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(560, 180)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(237, 13)
        Me.Label51.TabIndex = 56
        Me.Label51.Text = "12. Annual Building Total Electricity Consumption"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(435, 19)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(68, 20)
        Me.txtZip.TabIndex = 3
        Me.txtZip.TabStop = False
        Me.txtZip.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(337, 100)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(44, 13)
        Me.Label60.TabIndex = 19
        Me.Label60.Text = "Heating"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(172, 100)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(42, 13)
        Me.Label59.TabIndex = 16
        Me.Label59.Text = "Cooling"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(337, 74)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(44, 13)
        Me.Label47.TabIndex = 12
        Me.Label47.Text = "Heating"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(172, 74)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(42, 13)
        Me.Label46.TabIndex = 9
        Me.Label46.Text = "Cooling"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(310, 48)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(119, 13)
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "ASHRAE Climate Zone:"
        '
        'cbxZone
        '
        Me.cbxZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxZone.FormattingEnabled = True
        Me.cbxZone.Items.AddRange(New Object() {"1A", "2A", "2B", "3A", "3B", "3C", "4A", "4B", "4C", "5A", "5B", "6A", "6B", "7", "8"})
        Me.cbxZone.Location = New System.Drawing.Point(435, 45)
        Me.cbxZone.Name = "cbxZone"
        Me.cbxZone.Size = New System.Drawing.Size(68, 21)
        Me.cbxZone.TabIndex = 7
        '
        'optConstantOA
        '
        Me.optConstantOA.AutoSize = True
        Me.optConstantOA.Location = New System.Drawing.Point(50, 160)
        Me.optConstantOA.Name = "optConstantOA"
        Me.optConstantOA.Size = New System.Drawing.Size(402, 17)
        Me.optConstantOA.TabIndex = 24
        Me.optConstantOA.Text = "Constant amount of outside air supplied during occupied hours - (Default to 95%)"
        Me.optConstantOA.UseVisualStyleBackColor = True
        '
        'optVariableOA
        '
        Me.optVariableOA.AutoSize = True
        Me.optVariableOA.Checked = True
        Me.optVariableOA.Location = New System.Drawing.Point(50, 124)
        Me.optVariableOA.Name = "optVariableOA"
        Me.optVariableOA.Size = New System.Drawing.Size(312, 30)
        Me.optVariableOA.TabIndex = 23
        Me.optVariableOA.TabStop = True
        Me.optVariableOA.Text = "Variable CO₂ based outside air control system -" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     Demand Control Ventilation (DCV) - (use people schedule)"
        Me.optVariableOA.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "5."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "4. Supply Air Setpoint"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "3. Building Total Design Flow"
        '
        'cbxBuildingType
        '
        Me.cbxBuildingType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBuildingType.FormattingEnabled = True
        Me.cbxBuildingType.Location = New System.Drawing.Point(175, 44)
        Me.cbxBuildingType.Name = "cbxBuildingType"
        Me.cbxBuildingType.Size = New System.Drawing.Size(121, 21)
        Me.cbxBuildingType.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "2. Building Type"
        '
        'cbxCity
        '
        Me.cbxCity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxCity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxCity.DropDownWidth = 250
        Me.cbxCity.FormattingEnabled = True
        Me.cbxCity.Location = New System.Drawing.Point(175, 19)
        Me.cbxCity.Name = "cbxCity"
        Me.cbxCity.Size = New System.Drawing.Size(121, 21)
        Me.cbxCity.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "1. Closest Major City"
        '
        'nudAnnualKwh
        '
        Me.nudAnnualKwh.Location = New System.Drawing.Point(817, 178)
        Me.nudAnnualKwh.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudAnnualKwh.Name = "nudAnnualKwh"
        Me.nudAnnualKwh.Size = New System.Drawing.Size(80, 20)
        Me.nudAnnualKwh.TabIndex = 57
        Me.nudAnnualKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAnnualKwh.ThousandsSeparator = True
        '
        'lnkEnergyValue
        '
        Me.lnkEnergyValue.AutoSize = True
        Me.lnkEnergyValue.Location = New System.Drawing.Point(18, 41)
        Me.lnkEnergyValue.Name = "lnkEnergyValue"
        Me.lnkEnergyValue.Size = New System.Drawing.Size(133, 13)
        Me.lnkEnergyValue.TabIndex = 1
        Me.lnkEnergyValue.TabStop = True
        Me.lnkEnergyValue.Text = "What is the Energy Valve?"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(253, 61)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(35, 13)
        Me.Label65.TabIndex = 7
        Me.Label65.Text = "BTUh"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(253, 35)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(30, 13)
        Me.Label64.TabIndex = 4
        Me.Label64.Text = "kWh"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 165)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(106, 13)
        Me.Label33.TabIndex = 18
        Me.Label33.Text = "Annual Flow Savings"
        '
        'txtChillerDollars
        '
        Me.txtChillerDollars.Location = New System.Drawing.Point(317, 110)
        Me.txtChillerDollars.Name = "txtChillerDollars"
        Me.txtChillerDollars.ReadOnly = True
        Me.txtChillerDollars.Size = New System.Drawing.Size(61, 20)
        Me.txtChillerDollars.TabIndex = 13
        Me.txtChillerDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChillerBtuh
        '
        Me.txtChillerBtuh.Location = New System.Drawing.Point(250, 110)
        Me.txtChillerBtuh.Name = "txtChillerBtuh"
        Me.txtChillerBtuh.ReadOnly = True
        Me.txtChillerBtuh.Size = New System.Drawing.Size(61, 20)
        Me.txtChillerBtuh.TabIndex = 12
        Me.txtChillerBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChwDollars
        '
        Me.txtChwDollars.Location = New System.Drawing.Point(317, 58)
        Me.txtChwDollars.Name = "txtChwDollars"
        Me.txtChwDollars.ReadOnly = True
        Me.txtChwDollars.Size = New System.Drawing.Size(61, 20)
        Me.txtChwDollars.TabIndex = 9
        Me.txtChwDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChwBtuh
        '
        Me.txtChwBtuh.Location = New System.Drawing.Point(250, 58)
        Me.txtChwBtuh.Name = "txtChwBtuh"
        Me.txtChwBtuh.ReadOnly = True
        Me.txtChwBtuh.Size = New System.Drawing.Size(61, 20)
        Me.txtChwBtuh.TabIndex = 8
        Me.txtChwBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalPercent
        '
        Me.txtTotalPercent.Location = New System.Drawing.Point(191, 84)
        Me.txtTotalPercent.Name = "txtTotalPercent"
        Me.txtTotalPercent.ReadOnly = True
        Me.txtTotalPercent.Size = New System.Drawing.Size(61, 20)
        Me.txtTotalPercent.TabIndex = 9
        Me.txtTotalPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInflationValue
        '
        Me.txtInflationValue.Location = New System.Drawing.Point(191, 58)
        Me.txtInflationValue.Name = "txtInflationValue"
        Me.txtInflationValue.ReadOnly = True
        Me.txtInflationValue.Size = New System.Drawing.Size(61, 20)
        Me.txtInflationValue.TabIndex = 7
        Me.txtInflationValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalDollars
        '
        Me.txtTotalDollars.Location = New System.Drawing.Point(191, 32)
        Me.txtTotalDollars.Name = "txtTotalDollars"
        Me.txtTotalDollars.ReadOnly = True
        Me.txtTotalDollars.Size = New System.Drawing.Size(61, 20)
        Me.txtTotalDollars.TabIndex = 5
        Me.txtTotalDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCondenserDollars
        '
        Me.txtCondenserDollars.Location = New System.Drawing.Point(317, 32)
        Me.txtCondenserDollars.Name = "txtCondenserDollars"
        Me.txtCondenserDollars.ReadOnly = True
        Me.txtCondenserDollars.Size = New System.Drawing.Size(61, 20)
        Me.txtCondenserDollars.TabIndex = 5
        Me.txtCondenserDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCondenserBtuh
        '
        Me.txtCondenserBtuh.Location = New System.Drawing.Point(250, 32)
        Me.txtCondenserBtuh.Name = "txtCondenserBtuh"
        Me.txtCondenserBtuh.ReadOnly = True
        Me.txtCondenserBtuh.Size = New System.Drawing.Size(61, 20)
        Me.txtCondenserBtuh.TabIndex = 4
        Me.txtCondenserBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSavingsHeatingGpm
        '
        Me.txtSavingsHeatingGpm.Location = New System.Drawing.Point(186, 162)
        Me.txtSavingsHeatingGpm.Name = "txtSavingsHeatingGpm"
        Me.txtSavingsHeatingGpm.ReadOnly = True
        Me.txtSavingsHeatingGpm.Size = New System.Drawing.Size(61, 20)
        Me.txtSavingsHeatingGpm.TabIndex = 20
        Me.txtSavingsHeatingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPiHeatingGpm
        '
        Me.txtPiHeatingGpm.Location = New System.Drawing.Point(186, 110)
        Me.txtPiHeatingGpm.Name = "txtPiHeatingGpm"
        Me.txtPiHeatingGpm.ReadOnly = True
        Me.txtPiHeatingGpm.Size = New System.Drawing.Size(61, 20)
        Me.txtPiHeatingGpm.TabIndex = 12
        Me.txtPiHeatingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHeatingBtuh
        '
        Me.txtHeatingBtuh.Location = New System.Drawing.Point(186, 58)
        Me.txtHeatingBtuh.Name = "txtHeatingBtuh"
        Me.txtHeatingBtuh.ReadOnly = True
        Me.txtHeatingBtuh.Size = New System.Drawing.Size(61, 20)
        Me.txtHeatingBtuh.TabIndex = 6
        Me.txtHeatingBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSavingsCoolingGpm
        '
        Me.txtSavingsCoolingGpm.Location = New System.Drawing.Point(119, 162)
        Me.txtSavingsCoolingGpm.Name = "txtSavingsCoolingGpm"
        Me.txtSavingsCoolingGpm.ReadOnly = True
        Me.txtSavingsCoolingGpm.Size = New System.Drawing.Size(61, 20)
        Me.txtSavingsCoolingGpm.TabIndex = 19
        Me.txtSavingsCoolingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPiCoolingGpm
        '
        Me.txtPiCoolingGpm.Location = New System.Drawing.Point(119, 110)
        Me.txtPiCoolingGpm.Name = "txtPiCoolingGpm"
        Me.txtPiCoolingGpm.ReadOnly = True
        Me.txtPiCoolingGpm.Size = New System.Drawing.Size(61, 20)
        Me.txtPiCoolingGpm.TabIndex = 11
        Me.txtPiCoolingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCoolingBtuh
        '
        Me.txtCoolingBtuh.Location = New System.Drawing.Point(119, 58)
        Me.txtCoolingBtuh.Name = "txtCoolingBtuh"
        Me.txtCoolingBtuh.ReadOnly = True
        Me.txtCoolingBtuh.Size = New System.Drawing.Size(61, 20)
        Me.txtCoolingBtuh.TabIndex = 5
        Me.txtCoolingBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeed
        '
        Me.txtLeed.Location = New System.Drawing.Point(191, 136)
        Me.txtLeed.Name = "txtLeed"
        Me.txtLeed.ReadOnly = True
        Me.txtLeed.Size = New System.Drawing.Size(61, 20)
        Me.txtLeed.TabIndex = 13
        Me.txtLeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPdCoolingDegrees
        '
        Me.txtPdCoolingDegrees.Location = New System.Drawing.Point(183, 136)
        Me.txtPdCoolingDegrees.Name = "txtPdCoolingDegrees"
        Me.txtPdCoolingDegrees.ReadOnly = True
        Me.txtPdCoolingDegrees.Size = New System.Drawing.Size(61, 20)
        Me.txtPdCoolingDegrees.TabIndex = 15
        Me.txtPdCoolingDegrees.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChillerKwh
        '
        Me.txtChillerKwh.Location = New System.Drawing.Point(183, 110)
        Me.txtChillerKwh.Name = "txtChillerKwh"
        Me.txtChillerKwh.ReadOnly = True
        Me.txtChillerKwh.Size = New System.Drawing.Size(61, 20)
        Me.txtChillerKwh.TabIndex = 11
        Me.txtChillerKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChwKwh
        '
        Me.txtChwKwh.Location = New System.Drawing.Point(183, 58)
        Me.txtChwKwh.Name = "txtChwKwh"
        Me.txtChwKwh.ReadOnly = True
        Me.txtChwKwh.Size = New System.Drawing.Size(61, 20)
        Me.txtChwKwh.TabIndex = 7
        Me.txtChwKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoiYears
        '
        Me.txtRoiYears.Location = New System.Drawing.Point(191, 110)
        Me.txtRoiYears.Name = "txtRoiYears"
        Me.txtRoiYears.ReadOnly = True
        Me.txtRoiYears.Size = New System.Drawing.Size(61, 20)
        Me.txtRoiYears.TabIndex = 11
        Me.txtRoiYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalKwh
        '
        Me.txtTotalKwh.Location = New System.Drawing.Point(124, 32)
        Me.txtTotalKwh.Name = "txtTotalKwh"
        Me.txtTotalKwh.ReadOnly = True
        Me.txtTotalKwh.Size = New System.Drawing.Size(61, 20)
        Me.txtTotalKwh.TabIndex = 4
        Me.txtTotalKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCondenserKwh
        '
        Me.txtCondenserKwh.Location = New System.Drawing.Point(183, 32)
        Me.txtCondenserKwh.Name = "txtCondenserKwh"
        Me.txtCondenserKwh.ReadOnly = True
        Me.txtCondenserKwh.Size = New System.Drawing.Size(61, 20)
        Me.txtCondenserKwh.TabIndex = 3
        Me.txtCondenserKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPdHeatingGpm
        '
        Me.txtPdHeatingGpm.Location = New System.Drawing.Point(186, 136)
        Me.txtPdHeatingGpm.Name = "txtPdHeatingGpm"
        Me.txtPdHeatingGpm.ReadOnly = True
        Me.txtPdHeatingGpm.Size = New System.Drawing.Size(61, 20)
        Me.txtPdHeatingGpm.TabIndex = 16
        Me.txtPdHeatingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHeatingDollars
        '
        Me.txtHeatingDollars.Location = New System.Drawing.Point(186, 84)
        Me.txtHeatingDollars.Name = "txtHeatingDollars"
        Me.txtHeatingDollars.ReadOnly = True
        Me.txtHeatingDollars.Size = New System.Drawing.Size(61, 20)
        Me.txtHeatingDollars.TabIndex = 9
        Me.txtHeatingDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHeatingKwh
        '
        Me.txtHeatingKwh.Location = New System.Drawing.Point(186, 32)
        Me.txtHeatingKwh.Name = "txtHeatingKwh"
        Me.txtHeatingKwh.ReadOnly = True
        Me.txtHeatingKwh.Size = New System.Drawing.Size(61, 20)
        Me.txtHeatingKwh.TabIndex = 3
        Me.txtHeatingKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPdCoolingGpm
        '
        Me.txtPdCoolingGpm.Location = New System.Drawing.Point(119, 136)
        Me.txtPdCoolingGpm.Name = "txtPdCoolingGpm"
        Me.txtPdCoolingGpm.ReadOnly = True
        Me.txtPdCoolingGpm.Size = New System.Drawing.Size(61, 20)
        Me.txtPdCoolingGpm.TabIndex = 15
        Me.txtPdCoolingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCoolingDollars
        '
        Me.txtCoolingDollars.Location = New System.Drawing.Point(119, 84)
        Me.txtCoolingDollars.Name = "txtCoolingDollars"
        Me.txtCoolingDollars.ReadOnly = True
        Me.txtCoolingDollars.Size = New System.Drawing.Size(61, 20)
        Me.txtCoolingDollars.TabIndex = 8
        Me.txtCoolingDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCoolingKwh
        '
        Me.txtCoolingKwh.Location = New System.Drawing.Point(119, 32)
        Me.txtCoolingKwh.Name = "txtCoolingKwh"
        Me.txtCoolingKwh.ReadOnly = True
        Me.txtCoolingKwh.Size = New System.Drawing.Size(61, 20)
        Me.txtCoolingKwh.TabIndex = 2
        Me.txtCoolingKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lnkViewDetails
        '
        Me.lnkViewDetails.AutoSize = True
        Me.lnkViewDetails.Location = New System.Drawing.Point(844, 488)
        Me.lnkViewDetails.Name = "lnkViewDetails"
        Me.lnkViewDetails.Size = New System.Drawing.Size(65, 13)
        Me.lnkViewDetails.TabIndex = 6
        Me.lnkViewDetails.TabStop = True
        Me.lnkViewDetails.Text = "View Details"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(5, 139)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(172, 13)
        Me.Label69.TabIndex = 14
        Me.Label69.Text = "Pressure Dependent Cooling ΔT °F"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(23, 139)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "PDV Annual Flow"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(12, 113)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(165, 13)
        Me.Label68.TabIndex = 10
        Me.Label68.Text = "Total Chiller Plant Pumps Savings"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "PIV Annual Flow"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(109, 61)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(68, 13)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "CHW Pumps"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(52, 35)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(125, 13)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "Condenser Water Pumps"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(129, 87)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(56, 13)
        Me.Label73.TabIndex = 8
        Me.Label73.Text = "% Savings"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(33, 61)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(151, 13)
        Me.Label70.TabIndex = 6
        Me.Label70.Text = "Inflation Adjusted Future Value"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(253, 165)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(31, 13)
        Me.Label63.TabIndex = 21
        Me.Label63.Text = "GPM"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(253, 139)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(31, 13)
        Me.Label62.TabIndex = 17
        Me.Label62.Text = "GPM"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(253, 113)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(31, 13)
        Me.Label61.TabIndex = 13
        Me.Label61.Text = "GPM"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(260, 16)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(35, 13)
        Me.Label67.TabIndex = 1
        Me.Label67.Text = "BTUh"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(138, 16)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(30, 13)
        Me.Label71.TabIndex = 1
        Me.Label71.Text = "kWh"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(197, 16)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(30, 13)
        Me.Label66.TabIndex = 0
        Me.Label66.Text = "kWh"
        '
        'pbPieChartCooling
        '
        Me.pbPieChartCooling.BackColor = System.Drawing.SystemColors.Control
        Me.pbPieChartCooling.Location = New System.Drawing.Point(6, 19)
        Me.pbPieChartCooling.Name = "pbPieChartCooling"
        Me.pbPieChartCooling.Size = New System.Drawing.Size(202, 202)
        Me.pbPieChartCooling.TabIndex = 67
        Me.pbPieChartCooling.TabStop = False
        '
        'pbLogo
        '
        Me.pbLogo.Image = CType(resources.GetObject("pbLogo.Image"), System.Drawing.Image)
        Me.pbLogo.Location = New System.Drawing.Point(882, 27)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(105, 42)
        Me.pbLogo.TabIndex = 71
        Me.pbLogo.TabStop = False
        '
        'txtDisclaimer
        '
        Me.txtDisclaimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisclaimer.Location = New System.Drawing.Point(162, 27)
        Me.txtDisclaimer.Multiline = True
        Me.txtDisclaimer.Name = "txtDisclaimer"
        Me.txtDisclaimer.ReadOnly = True
        Me.txtDisclaimer.Size = New System.Drawing.Size(714, 42)
        Me.txtDisclaimer.TabIndex = 2
        Me.txtDisclaimer.Text = resources.GetString("txtDisclaimer.Text")
        '
        'pbOutsideAirCooling
        '
        Me.pbOutsideAirCooling.BackColor = System.Drawing.SystemColors.Control
        Me.pbOutsideAirCooling.Location = New System.Drawing.Point(262, 43)
        Me.pbOutsideAirCooling.Name = "pbOutsideAirCooling"
        Me.pbOutsideAirCooling.Size = New System.Drawing.Size(19, 20)
        Me.pbOutsideAirCooling.TabIndex = 73
        Me.pbOutsideAirCooling.TabStop = False
        '
        'pbSkinCooling
        '
        Me.pbSkinCooling.BackColor = System.Drawing.SystemColors.Control
        Me.pbSkinCooling.Location = New System.Drawing.Point(262, 69)
        Me.pbSkinCooling.Name = "pbSkinCooling"
        Me.pbSkinCooling.Size = New System.Drawing.Size(19, 20)
        Me.pbSkinCooling.TabIndex = 74
        Me.pbSkinCooling.TabStop = False
        '
        'pbPlugCooling
        '
        Me.pbPlugCooling.BackColor = System.Drawing.SystemColors.Control
        Me.pbPlugCooling.Location = New System.Drawing.Point(262, 95)
        Me.pbPlugCooling.Name = "pbPlugCooling"
        Me.pbPlugCooling.Size = New System.Drawing.Size(19, 20)
        Me.pbPlugCooling.TabIndex = 75
        Me.pbPlugCooling.TabStop = False
        '
        'pbPeopleCooling
        '
        Me.pbPeopleCooling.BackColor = System.Drawing.SystemColors.Control
        Me.pbPeopleCooling.Location = New System.Drawing.Point(262, 121)
        Me.pbPeopleCooling.Name = "pbPeopleCooling"
        Me.pbPeopleCooling.Size = New System.Drawing.Size(19, 20)
        Me.pbPeopleCooling.TabIndex = 76
        Me.pbPeopleCooling.TabStop = False
        '
        'pbLightingCooling
        '
        Me.pbLightingCooling.BackColor = System.Drawing.SystemColors.Control
        Me.pbLightingCooling.Location = New System.Drawing.Point(262, 147)
        Me.pbLightingCooling.Name = "pbLightingCooling"
        Me.pbLightingCooling.Size = New System.Drawing.Size(19, 20)
        Me.pbLightingCooling.TabIndex = 77
        Me.pbLightingCooling.TabStop = False
        '
        'lblOutsideAirCooling
        '
        Me.lblOutsideAirCooling.Location = New System.Drawing.Point(214, 45)
        Me.lblOutsideAirCooling.Name = "lblOutsideAirCooling"
        Me.lblOutsideAirCooling.Size = New System.Drawing.Size(42, 13)
        Me.lblOutsideAirCooling.TabIndex = 1
        Me.lblOutsideAirCooling.Text = "20%"
        Me.lblOutsideAirCooling.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSkinCooling
        '
        Me.lblSkinCooling.Location = New System.Drawing.Point(214, 71)
        Me.lblSkinCooling.Name = "lblSkinCooling"
        Me.lblSkinCooling.Size = New System.Drawing.Size(42, 13)
        Me.lblSkinCooling.TabIndex = 3
        Me.lblSkinCooling.Text = "20%"
        Me.lblSkinCooling.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPlugCooling
        '
        Me.lblPlugCooling.Location = New System.Drawing.Point(214, 97)
        Me.lblPlugCooling.Name = "lblPlugCooling"
        Me.lblPlugCooling.Size = New System.Drawing.Size(42, 13)
        Me.lblPlugCooling.TabIndex = 5
        Me.lblPlugCooling.Text = "20%"
        Me.lblPlugCooling.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPeopleCooling
        '
        Me.lblPeopleCooling.Location = New System.Drawing.Point(214, 123)
        Me.lblPeopleCooling.Name = "lblPeopleCooling"
        Me.lblPeopleCooling.Size = New System.Drawing.Size(42, 13)
        Me.lblPeopleCooling.TabIndex = 7
        Me.lblPeopleCooling.Text = "20%"
        Me.lblPeopleCooling.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLightingCooling
        '
        Me.lblLightingCooling.Location = New System.Drawing.Point(214, 149)
        Me.lblLightingCooling.Name = "lblLightingCooling"
        Me.lblLightingCooling.Size = New System.Drawing.Size(42, 13)
        Me.lblLightingCooling.TabIndex = 9
        Me.lblLightingCooling.Text = "20%"
        Me.lblLightingCooling.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(287, 45)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(58, 13)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = "Outside Air"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(287, 71)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(28, 13)
        Me.Label54.TabIndex = 4
        Me.Label54.Text = "Skin"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(287, 97)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(28, 13)
        Me.Label55.TabIndex = 6
        Me.Label55.Text = "Plug"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(287, 123)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(40, 13)
        Me.Label56.TabIndex = 8
        Me.Label56.Text = "People"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(287, 149)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(44, 13)
        Me.Label57.TabIndex = 10
        Me.Label57.Text = "Lighting"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(223, 19)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(132, 13)
        Me.Label58.TabIndex = 0
        Me.Label58.Text = "Cooling Load Percentages"
        '
        'pbPieChartHeating
        '
        Me.pbPieChartHeating.BackColor = System.Drawing.SystemColors.Control
        Me.pbPieChartHeating.Location = New System.Drawing.Point(387, 19)
        Me.pbPieChartHeating.Name = "pbPieChartHeating"
        Me.pbPieChartHeating.Size = New System.Drawing.Size(202, 202)
        Me.pbPieChartHeating.TabIndex = 67
        Me.pbPieChartHeating.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(604, 19)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(134, 13)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "Heating Load Percentages"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(668, 149)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(44, 13)
        Me.Label41.TabIndex = 22
        Me.Label41.Text = "Lighting"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(668, 123)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(40, 13)
        Me.Label43.TabIndex = 20
        Me.Label43.Text = "People"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(668, 97)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(28, 13)
        Me.Label48.TabIndex = 18
        Me.Label48.Text = "Plug"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(668, 71)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(28, 13)
        Me.Label49.TabIndex = 16
        Me.Label49.Text = "Skin"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(668, 45)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(58, 13)
        Me.Label50.TabIndex = 14
        Me.Label50.Text = "Outside Air"
        '
        'lblLightingHeating
        '
        Me.lblLightingHeating.Location = New System.Drawing.Point(595, 149)
        Me.lblLightingHeating.Name = "lblLightingHeating"
        Me.lblLightingHeating.Size = New System.Drawing.Size(42, 13)
        Me.lblLightingHeating.TabIndex = 21
        Me.lblLightingHeating.Text = "20%"
        Me.lblLightingHeating.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPeopleHeating
        '
        Me.lblPeopleHeating.Location = New System.Drawing.Point(595, 123)
        Me.lblPeopleHeating.Name = "lblPeopleHeating"
        Me.lblPeopleHeating.Size = New System.Drawing.Size(42, 13)
        Me.lblPeopleHeating.TabIndex = 19
        Me.lblPeopleHeating.Text = "20%"
        Me.lblPeopleHeating.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPlugHeating
        '
        Me.lblPlugHeating.Location = New System.Drawing.Point(595, 97)
        Me.lblPlugHeating.Name = "lblPlugHeating"
        Me.lblPlugHeating.Size = New System.Drawing.Size(42, 13)
        Me.lblPlugHeating.TabIndex = 17
        Me.lblPlugHeating.Text = "20%"
        Me.lblPlugHeating.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSkinHeating
        '
        Me.lblSkinHeating.Location = New System.Drawing.Point(595, 71)
        Me.lblSkinHeating.Name = "lblSkinHeating"
        Me.lblSkinHeating.Size = New System.Drawing.Size(42, 13)
        Me.lblSkinHeating.TabIndex = 15
        Me.lblSkinHeating.Text = "20%"
        Me.lblSkinHeating.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOutsideAirHeating
        '
        Me.lblOutsideAirHeating.Location = New System.Drawing.Point(595, 45)
        Me.lblOutsideAirHeating.Name = "lblOutsideAirHeating"
        Me.lblOutsideAirHeating.Size = New System.Drawing.Size(42, 13)
        Me.lblOutsideAirHeating.TabIndex = 13
        Me.lblOutsideAirHeating.Text = "20%"
        Me.lblOutsideAirHeating.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pbLightingHeating
        '
        Me.pbLightingHeating.BackColor = System.Drawing.SystemColors.Control
        Me.pbLightingHeating.Location = New System.Drawing.Point(643, 147)
        Me.pbLightingHeating.Name = "pbLightingHeating"
        Me.pbLightingHeating.Size = New System.Drawing.Size(19, 20)
        Me.pbLightingHeating.TabIndex = 98
        Me.pbLightingHeating.TabStop = False
        '
        'pbPeopleHeating
        '
        Me.pbPeopleHeating.BackColor = System.Drawing.SystemColors.Control
        Me.pbPeopleHeating.Location = New System.Drawing.Point(643, 121)
        Me.pbPeopleHeating.Name = "pbPeopleHeating"
        Me.pbPeopleHeating.Size = New System.Drawing.Size(19, 20)
        Me.pbPeopleHeating.TabIndex = 97
        Me.pbPeopleHeating.TabStop = False
        '
        'pbPlugHeating
        '
        Me.pbPlugHeating.BackColor = System.Drawing.SystemColors.Control
        Me.pbPlugHeating.Location = New System.Drawing.Point(643, 95)
        Me.pbPlugHeating.Name = "pbPlugHeating"
        Me.pbPlugHeating.Size = New System.Drawing.Size(19, 20)
        Me.pbPlugHeating.TabIndex = 96
        Me.pbPlugHeating.TabStop = False
        '
        'pbSkinHeating
        '
        Me.pbSkinHeating.BackColor = System.Drawing.SystemColors.Control
        Me.pbSkinHeating.Location = New System.Drawing.Point(643, 69)
        Me.pbSkinHeating.Name = "pbSkinHeating"
        Me.pbSkinHeating.Size = New System.Drawing.Size(19, 20)
        Me.pbSkinHeating.TabIndex = 95
        Me.pbSkinHeating.TabStop = False
        '
        'pbOutsideAirHeating
        '
        Me.pbOutsideAirHeating.BackColor = System.Drawing.SystemColors.Control
        Me.pbOutsideAirHeating.Location = New System.Drawing.Point(643, 43)
        Me.pbOutsideAirHeating.Name = "pbOutsideAirHeating"
        Me.pbOutsideAirHeating.Size = New System.Drawing.Size(19, 20)
        Me.pbOutsideAirHeating.TabIndex = 94
        Me.pbOutsideAirHeating.TabStop = False
        '
        'lnkModifyHeating
        '
        Me.lnkModifyHeating.AutoSize = True
        Me.lnkModifyHeating.Location = New System.Drawing.Point(604, 172)
        Me.lnkModifyHeating.Name = "lnkModifyHeating"
        Me.lnkModifyHeating.Size = New System.Drawing.Size(101, 13)
        Me.lnkModifyHeating.TabIndex = 23
        Me.lnkModifyHeating.TabStop = True
        Me.lnkModifyHeating.Text = "Modify Percentages"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.pbPieChartHeating)
        Me.GroupBox3.Controls.Add(Me.Label58)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label57)
        Me.GroupBox3.Controls.Add(Me.lnkModifyHeating)
        Me.GroupBox3.Controls.Add(Me.Label56)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.pbOutsideAirHeating)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.Label53)
        Me.GroupBox3.Controls.Add(Me.pbSkinHeating)
        Me.GroupBox3.Controls.Add(Me.lblLightingCooling)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.lblPeopleCooling)
        Me.GroupBox3.Controls.Add(Me.pbPlugHeating)
        Me.GroupBox3.Controls.Add(Me.lblPlugCooling)
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.GroupBox3.Controls.Add(Me.lblSkinCooling)
        Me.GroupBox3.Controls.Add(Me.pbPeopleHeating)
        Me.GroupBox3.Controls.Add(Me.lblOutsideAirCooling)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.pbLightingCooling)
        Me.GroupBox3.Controls.Add(Me.pbLightingHeating)
        Me.GroupBox3.Controls.Add(Me.pbPeopleCooling)
        Me.GroupBox3.Controls.Add(Me.lblLightingHeating)
        Me.GroupBox3.Controls.Add(Me.pbPlugCooling)
        Me.GroupBox3.Controls.Add(Me.lblOutsideAirHeating)
        Me.GroupBox3.Controls.Add(Me.pbSkinCooling)
        Me.GroupBox3.Controls.Add(Me.lblPeopleHeating)
        Me.GroupBox3.Controls.Add(Me.pbOutsideAirCooling)
        Me.GroupBox3.Controls.Add(Me.lblSkinHeating)
        Me.GroupBox3.Controls.Add(Me.lblPlugHeating)
        Me.GroupBox3.Controls.Add(Me.pbPieChartCooling)
        Me.GroupBox3.Controls.Add(Me.lnkModifyCooling)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 288)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(754, 230)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Building Load Distribution"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.Label64)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.Label61)
        Me.GroupBox4.Controls.Add(Me.Label62)
        Me.GroupBox4.Controls.Add(Me.Label63)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtCoolingKwh)
        Me.GroupBox4.Controls.Add(Me.txtCoolingDollars)
        Me.GroupBox4.Controls.Add(Me.txtPdCoolingGpm)
        Me.GroupBox4.Controls.Add(Me.txtHeatingKwh)
        Me.GroupBox4.Controls.Add(Me.txtHeatingDollars)
        Me.GroupBox4.Controls.Add(Me.txtPdHeatingGpm)
        Me.GroupBox4.Controls.Add(Me.txtSavingsHeatingGpm)
        Me.GroupBox4.Controls.Add(Me.txtCoolingBtuh)
        Me.GroupBox4.Controls.Add(Me.txtPiHeatingGpm)
        Me.GroupBox4.Controls.Add(Me.txtPiCoolingGpm)
        Me.GroupBox4.Controls.Add(Me.txtHeatingBtuh)
        Me.GroupBox4.Controls.Add(Me.txtSavingsCoolingGpm)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 524)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 188)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Distribution Pumps Savings"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtChillerDollars)
        Me.GroupBox5.Controls.Add(Me.txtChillerBtuh)
        Me.GroupBox5.Controls.Add(Me.txtChwDollars)
        Me.GroupBox5.Controls.Add(Me.txtChwBtuh)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.Label68)
        Me.GroupBox5.Controls.Add(Me.Label69)
        Me.GroupBox5.Controls.Add(Me.txtCondenserKwh)
        Me.GroupBox5.Controls.Add(Me.txtCondenserDollars)
        Me.GroupBox5.Controls.Add(Me.txtChwKwh)
        Me.GroupBox5.Controls.Add(Me.txtCondenserBtuh)
        Me.GroupBox5.Controls.Add(Me.txtChillerKwh)
        Me.GroupBox5.Controls.Add(Me.txtPdCoolingDegrees)
        Me.GroupBox5.Controls.Add(Me.Label66)
        Me.GroupBox5.Controls.Add(Me.Label67)
        Me.GroupBox5.Location = New System.Drawing.Point(314, 524)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(390, 188)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Chiller Plant Savings"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtTotalPercent)
        Me.GroupBox6.Controls.Add(Me.txtTotalBtuh)
        Me.GroupBox6.Controls.Add(Me.txtInflationValue)
        Me.GroupBox6.Controls.Add(Me.txtTotalDollars)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.txtLeed)
        Me.GroupBox6.Controls.Add(Me.Label70)
        Me.GroupBox6.Controls.Add(Me.txtRoiYears)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.txtTotalKwh)
        Me.GroupBox6.Controls.Add(Me.Label73)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.Label71)
        Me.GroupBox6.Controls.Add(Me.Label72)
        Me.GroupBox6.Location = New System.Drawing.Point(710, 524)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(277, 188)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Total Annual Savings"
        '
        'txtTotalBtuh
        '
        Me.txtTotalBtuh.Location = New System.Drawing.Point(20, 32)
        Me.txtTotalBtuh.Name = "txtTotalBtuh"
        Me.txtTotalBtuh.ReadOnly = True
        Me.txtTotalBtuh.Size = New System.Drawing.Size(61, 20)
        Me.txtTotalBtuh.TabIndex = 2
        Me.txtTotalBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalBtuh.Visible = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(30, 15)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(35, 13)
        Me.Label72.TabIndex = 0
        Me.Label72.Text = "BTUh"
        Me.Label72.Visible = False
        '
        'frmPivEnergyModelingTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(999, 724)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.txtDisclaimer)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnkEnergyValue)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.lnkViewDetails)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1000, 750)
        Me.Name = "frmPivEnergyModelingTool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvirix SelectPro™"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.nudInflation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUtility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPiCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPdCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTotalSizeOfChillers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQuantityOfChillers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDeltaTHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIasHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDeltaTCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIasCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHeatingGPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSasHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSasCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCoolingGPM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudAnnualKwh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPieChartCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbOutsideAirCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSkinCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPlugCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPeopleCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLightingCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPieChartHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLightingHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPeopleHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPlugHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSkinHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbOutsideAirHeating, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuUploadWeatherTable As ToolStripMenuItem
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents nudInflation As NumericUpDown
    Friend WithEvents Label38 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents nudUtility As NumericUpDown
    Friend WithEvents nudPiCost As NumericUpDown
    Friend WithEvents Label29 As Label
    Friend WithEvents nudPdCost As NumericUpDown
    Friend WithEvents Label28 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents nudTotalSizeOfChillers As NumericUpDown
    Friend WithEvents nudQuantityOfChillers As NumericUpDown
    Friend WithEvents cbxTypeOfChillers As ComboBox
    Friend WithEvents nudDeltaTHeating As NumericUpDown
    Friend WithEvents nudIasHeating As NumericUpDown
    Friend WithEvents nudDeltaTCooling As NumericUpDown
    Friend WithEvents nudIasCooling As NumericUpDown
    Friend WithEvents nudHeatingGPM As NumericUpDown
    Friend WithEvents nudSasHeating As NumericUpDown
    Friend WithEvents nudSasCooling As NumericUpDown
    Friend WithEvents nudCoolingGPM As NumericUpDown
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents btnCalculate As Button
    Friend WithEvents lnkModifyCooling As LinkLabel
    Friend WithEvents Label20 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents optConstantOA As RadioButton
    Friend WithEvents optVariableOA As RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cbxBuildingType As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cbxCity As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lnkEnergyValue As LinkLabel
    Friend WithEvents pbPieChartCooling As PictureBox
    Friend WithEvents pbLogo As PictureBox
    Friend WithEvents txtDisclaimer As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents pbOutsideAirCooling As PictureBox
    Friend WithEvents pbSkinCooling As PictureBox
    Friend WithEvents pbPlugCooling As PictureBox
    Friend WithEvents pbPeopleCooling As PictureBox
    Friend WithEvents pbLightingCooling As PictureBox
    Friend WithEvents lblOutsideAirCooling As Label
    Friend WithEvents lblSkinCooling As Label
    Friend WithEvents lblPlugCooling As Label
    Friend WithEvents lblPeopleCooling As Label
    Friend WithEvents lblLightingCooling As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label55 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents lnkViewDetails As LinkLabel
    Friend WithEvents txtLeed As TextBox
    Friend WithEvents txtRoiYears As TextBox
    Friend WithEvents txtHeatingKwh As TextBox
    Friend WithEvents txtCoolingKwh As TextBox
    Friend WithEvents txtCoolingBtuh As TextBox
    Friend WithEvents txtHeatingBtuh As TextBox
    Friend WithEvents txtZip As TextBox
    Friend WithEvents cbxZone As ComboBox
    Friend WithEvents Label37 As Label
    Friend WithEvents pbPieChartHeating As PictureBox
    Friend WithEvents Label39 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents lblLightingHeating As Label
    Friend WithEvents lblPeopleHeating As Label
    Friend WithEvents lblPlugHeating As Label
    Friend WithEvents lblSkinHeating As Label
    Friend WithEvents lblOutsideAirHeating As Label
    Friend WithEvents pbLightingHeating As PictureBox
    Friend WithEvents pbPeopleHeating As PictureBox
    Friend WithEvents pbPlugHeating As PictureBox
    Friend WithEvents pbSkinHeating As PictureBox
    Friend WithEvents pbOutsideAirHeating As PictureBox
    Friend WithEvents lnkModifyHeating As LinkLabel
    Friend WithEvents Label52 As Label
    Friend WithEvents nudAnnualKwh As NumericUpDown
    Friend WithEvents Label51 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents txtSavingsHeatingGpm As TextBox
    Friend WithEvents txtPiHeatingGpm As TextBox
    Friend WithEvents txtSavingsCoolingGpm As TextBox
    Friend WithEvents txtPiCoolingGpm As TextBox
    Friend WithEvents txtPdHeatingGpm As TextBox
    Friend WithEvents txtHeatingDollars As TextBox
    Friend WithEvents txtPdCoolingGpm As TextBox
    Friend WithEvents txtCoolingDollars As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents Label64 As Label
    Friend WithEvents txtChillerBtuh As TextBox
    Friend WithEvents txtChwBtuh As TextBox
    Friend WithEvents txtCondenserBtuh As TextBox
    Friend WithEvents txtChillerKwh As TextBox
    Friend WithEvents txtChwKwh As TextBox
    Friend WithEvents txtCondenserKwh As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Label67 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents txtTotalPercent As TextBox
    Friend WithEvents txtInflationValue As TextBox
    Friend WithEvents txtTotalDollars As TextBox
    Friend WithEvents txtPdCoolingDegrees As TextBox
    Friend WithEvents txtTotalKwh As TextBox
    Friend WithEvents Label69 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents txtChillerDollars As TextBox
    Friend WithEvents txtChwDollars As TextBox
    Friend WithEvents txtCondenserDollars As TextBox
    Friend WithEvents mnuSave As ToolStripMenuItem
    Friend WithEvents mnuLoad As ToolStripMenuItem
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents mnuPrint As ToolStripMenuItem
    Friend WithEvents mnuExit As ToolStripMenuItem
    Friend WithEvents mnuEditScheduleCustomerInformation As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuAbout As ToolStripMenuItem
    Friend WithEvents txtTotalBtuh As TextBox
    Friend WithEvents Label72 As Label
End Class
