Partial Class uctPipingPackagePartSelector
    Inherits Aldenor.Dalvirix.DalvirixPartSelector

    'Creates each declared control and places it where the code uses it.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SuspendLayout()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox6", .Bounds = New System.Drawing.Rectangle(10, 5, 400, 45), .Text = ""}
        Me.radValvePipingPackage = New System.Windows.Forms.RadioButton() With {.Name = "radValvePipingPackage", .Bounds = New System.Drawing.Rectangle(10, 18, 180, 20), .Text = "Valve Piping Package"}
        Me.radComponentsOnly = New System.Windows.Forms.RadioButton() With {.Name = "radComponentsOnly", .Bounds = New System.Drawing.Rectangle(200, 18, 180, 20), .Text = "Components Only"}
        Me.lnkStandardParts = New System.Windows.Forms.LinkLabel() With {.Name = "lnkStandardParts", .Bounds = New System.Drawing.Rectangle(420, 22, 200, 17), .Text = "Standard Packages"}
        Me.grpPipingApplication = New System.Windows.Forms.GroupBox() With {.Name = "grpPipingApplication", .Bounds = New System.Drawing.Rectangle(10, 55, 330, 270), .Text = "Application"}
        Me.lblPipingValveType = New System.Windows.Forms.Label() With {.Name = "lblPipingValveType", .Bounds = New System.Drawing.Rectangle(10, 23, 115, 17), .Text = "Valve Type"}
        Me.cbxValveType = New System.Windows.Forms.ComboBox() With {.Name = "cbxValveType", .Bounds = New System.Drawing.Rectangle(130, 20, 180, 21)}
        Me.lblPipingValveModelNumber = New System.Windows.Forms.Label() With {.Name = "lblPipingValveModelNumber", .Bounds = New System.Drawing.Rectangle(10, 50, 115, 17), .Text = "Valve Model"}
        Me.cbxValvePrdNumber = New System.Windows.Forms.ComboBox() With {.Name = "cbxValvePrdNumber", .Bounds = New System.Drawing.Rectangle(130, 47, 180, 21)}
        Me.lblPipingValveSize = New System.Windows.Forms.Label() With {.Name = "lblPipingValveSize", .Bounds = New System.Drawing.Rectangle(10, 77, 115, 17), .Text = "Valve Size"}
        Me.cbxValveSize = New System.Windows.Forms.ComboBox() With {.Name = "cbxValveSize", .Bounds = New System.Drawing.Rectangle(130, 74, 180, 21)}
        Me.lblPipingPipeSize = New System.Windows.Forms.Label() With {.Name = "lblPipingPipeSize", .Bounds = New System.Drawing.Rectangle(10, 104, 115, 17), .Text = "Run-Out Pipe Size"}
        Me.cbxRunOutPipeSize = New System.Windows.Forms.ComboBox() With {.Name = "cbxRunOutPipeSize", .Bounds = New System.Drawing.Rectangle(130, 101, 180, 21)}
        Me.lblPipingCoilSize = New System.Windows.Forms.Label() With {.Name = "lblPipingCoilSize", .Bounds = New System.Drawing.Rectangle(10, 131, 115, 17), .Text = "Coil Size"}
        Me.cbxCoilSize = New System.Windows.Forms.ComboBox() With {.Name = "cbxCoilSize", .Bounds = New System.Drawing.Rectangle(130, 128, 180, 21)}
        Me.lblFlowRate = New System.Windows.Forms.Label() With {.Name = "lblFlowRate", .Bounds = New System.Drawing.Rectangle(10, 158, 115, 17), .Text = "Flow Rate"}
        Me.txtUserGPM = New System.Windows.Forms.TextBox() With {.Name = "txtUserGPM", .Bounds = New System.Drawing.Rectangle(130, 155, 80, 20)}
        Me.lblGPMRange = New System.Windows.Forms.Label() With {.Name = "lblGPMRange", .Bounds = New System.Drawing.Rectangle(215, 158, 110, 17), .Text = ""}
        Me.lblPipingValveLocation = New System.Windows.Forms.Label() With {.Name = "lblPipingValveLocation", .Bounds = New System.Drawing.Rectangle(10, 185, 115, 17), .Text = "Valve Location"}
        Me.radSupply = New System.Windows.Forms.RadioButton() With {.Name = "radSupply", .Bounds = New System.Drawing.Rectangle(130, 182, 85, 20), .Text = "Supply"}
        Me.radReturn = New System.Windows.Forms.RadioButton() With {.Name = "radReturn", .Bounds = New System.Drawing.Rectangle(220, 182, 85, 20), .Text = "Return"}
        Me.lblPipingExtensions = New System.Windows.Forms.Label() With {.Name = "lblPipingExtensions", .Bounds = New System.Drawing.Rectangle(10, 212, 115, 17), .Text = "Extensions"}
        Me.chkExternalComponentsRequired = New System.Windows.Forms.CheckBox() With {.Name = "chkExternalComponentsRequired", .Bounds = New System.Drawing.Rectangle(130, 209, 180, 20), .Text = "External Components Required"}
        Me.txtDisclaimerNonStandard = New System.Windows.Forms.TextBox() With {.Name = "txtDisclaimerNonStandard", .Bounds = New System.Drawing.Rectangle(10, 335, 330, 90), .Text = "", .Multiline = True, .ReadOnly = True}
        Me.txtOrderDisclaimer = New System.Windows.Forms.TextBox() With {.Name = "txtOrderDisclaimer", .Bounds = New System.Drawing.Rectangle(10, 435, 330, 90), .Text = "", .Multiline = True, .ReadOnly = True}
        Me.grpPackageSelection = New System.Windows.Forms.GroupBox() With {.Name = "grpPackageSelection", .Bounds = New System.Drawing.Rectangle(350, 55, 640, 520), .Text = "Package"}
        Me.pbxPiping = New System.Windows.Forms.PictureBox() With {.Name = "pbxPiping", .Bounds = New System.Drawing.Rectangle(10, 20, 300, 300)}
        Me.pnlHidePackageSelection = New System.Windows.Forms.Panel() With {.Name = "pnlHidePackageSelection", .Bounds = New System.Drawing.Rectangle(320, 15, 310, 495)}
        Me.Label7 = New System.Windows.Forms.Label() With {.Name = "Label7", .Bounds = New System.Drawing.Rectangle(5, 0, 95, 17), .Text = "Component"}
        Me.Label20 = New System.Windows.Forms.Label() With {.Name = "Label20", .Bounds = New System.Drawing.Rectangle(105, 0, 95, 17), .Text = "Body End"}
        Me.Label21 = New System.Windows.Forms.Label() With {.Name = "Label21", .Bounds = New System.Drawing.Rectangle(205, 0, 95, 17), .Text = "Tail End"}
        Me.grpReturn = New System.Windows.Forms.GroupBox() With {.Name = "grpReturn", .Bounds = New System.Drawing.Rectangle(0, 20, 305, 145), .Text = "Return Side"}
        Me.grpSupply = New System.Windows.Forms.GroupBox() With {.Name = "grpSupply", .Bounds = New System.Drawing.Rectangle(0, 170, 305, 80), .Text = "Supply Side"}
        Me.grpBypass = New System.Windows.Forms.GroupBox() With {.Name = "grpBypass", .Bounds = New System.Drawing.Rectangle(0, 255, 305, 80), .Text = "Bypass"}
        Me.grpHoses = New System.Windows.Forms.GroupBox() With {.Name = "grpHoses", .Bounds = New System.Drawing.Rectangle(0, 340, 305, 55), .Text = "Hoses"}
        Me.pnlBox2a = New System.Windows.Forms.Panel() With {.Name = "pnlBox2a", .Bounds = New System.Drawing.Rectangle(5, 15, 295, 58)}
        Me.cbxBox2Component = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox2Component", .Bounds = New System.Drawing.Rectangle(0, 0, 290, 21)}
        Me.pnlBox2b = New System.Windows.Forms.Panel() With {.Name = "pnlBox2b", .Bounds = New System.Drawing.Rectangle(0, 24, 295, 30)}
        Me.cbxBox2BodyEnd = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox2BodyEnd", .Bounds = New System.Drawing.Rectangle(0, 3, 105, 21)}
        Me.cbxBox2TailEnd = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox2TailEnd", .Bounds = New System.Drawing.Rectangle(110, 3, 105, 21)}
        Me.chkBox2PTPort = New System.Windows.Forms.CheckBox() With {.Name = "chkBox2PTPort", .Bounds = New System.Drawing.Rectangle(220, 5, 70, 20), .Text = "PT Port"}
        Me.pnlBox4a = New System.Windows.Forms.Panel() With {.Name = "pnlBox4a", .Bounds = New System.Drawing.Rectangle(5, 78, 295, 58)}
        Me.cbxBox4Component = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox4Component", .Bounds = New System.Drawing.Rectangle(0, 0, 290, 21)}
        Me.pnlBox4b = New System.Windows.Forms.Panel() With {.Name = "pnlBox4b", .Bounds = New System.Drawing.Rectangle(0, 24, 295, 30)}
        Me.cbxBox4BodyEnd = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox4BodyEnd", .Bounds = New System.Drawing.Rectangle(0, 3, 105, 21)}
        Me.cbxBox4TailEnd = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox4TailEnd", .Bounds = New System.Drawing.Rectangle(110, 3, 105, 21)}
        Me.chkBox4PTPort = New System.Windows.Forms.CheckBox() With {.Name = "chkBox4PTPort", .Bounds = New System.Drawing.Rectangle(220, 5, 70, 20), .Text = "PT Port"}
        Me.pnlBox6a = New System.Windows.Forms.Panel() With {.Name = "pnlBox6a", .Bounds = New System.Drawing.Rectangle(5, 15, 295, 58)}
        Me.cbxBox6Component = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox6Component", .Bounds = New System.Drawing.Rectangle(0, 0, 290, 21)}
        Me.pnlBox6b = New System.Windows.Forms.Panel() With {.Name = "pnlBox6b", .Bounds = New System.Drawing.Rectangle(0, 24, 295, 30)}
        Me.cbxBox6BodyEnd = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox6BodyEnd", .Bounds = New System.Drawing.Rectangle(0, 3, 105, 21)}
        Me.cbxBox6TailEnd = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox6TailEnd", .Bounds = New System.Drawing.Rectangle(110, 3, 105, 21)}
        Me.chkBox6PTPort = New System.Windows.Forms.CheckBox() With {.Name = "chkBox6PTPort", .Bounds = New System.Drawing.Rectangle(220, 5, 70, 20), .Text = "PT Port"}
        Me.pnlBox9a = New System.Windows.Forms.Panel() With {.Name = "pnlBox9a", .Bounds = New System.Drawing.Rectangle(5, 15, 295, 58)}
        Me.cbxBox9Component = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox9Component", .Bounds = New System.Drawing.Rectangle(0, 0, 290, 21)}
        Me.pnlBox9b = New System.Windows.Forms.Panel() With {.Name = "pnlBox9b", .Bounds = New System.Drawing.Rectangle(0, 24, 295, 30)}
        Me.cbxBox9BodyEnd = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox9BodyEnd", .Bounds = New System.Drawing.Rectangle(0, 3, 105, 21)}
        Me.cbxBox9TailEnd = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox9TailEnd", .Bounds = New System.Drawing.Rectangle(110, 3, 105, 21)}
        Me.chkBox9PTPort = New System.Windows.Forms.CheckBox() With {.Name = "chkBox9PTPort", .Bounds = New System.Drawing.Rectangle(220, 5, 70, 20), .Text = "PT Port"}
        Me.pnlBox1a = New System.Windows.Forms.Panel() With {.Name = "pnlBox1a", .Bounds = New System.Drawing.Rectangle(5, 15, 295, 30)}
        Me.cbxBox1Component = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox1Component", .Bounds = New System.Drawing.Rectangle(0, 3, 140, 21)}
        Me.cbxBox1HoseSize = New System.Windows.Forms.ComboBox() With {.Name = "cbxBox1HoseSize", .Bounds = New System.Drawing.Rectangle(145, 3, 145, 21)}
        Me.grpComponentSelection = New System.Windows.Forms.GroupBox() With {.Name = "grpComponentSelection", .Bounds = New System.Drawing.Rectangle(350, 55, 640, 520), .Text = "Components", .Visible = False}
        Me.lblViewImagePdf = New System.Windows.Forms.Label() With {.Name = "lblViewImagePdf", .Bounds = New System.Drawing.Rectangle(10, 18, 400, 17), .Text = "View PDF"}
        Me.GroupBox2 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox2", .Bounds = New System.Drawing.Rectangle(10, 40, 620, 75), .Text = ""}
        Me.pbxIsoValve = New System.Windows.Forms.PictureBox() With {.Name = "pbxIsoValve", .Bounds = New System.Drawing.Rectangle(10, 15, 60, 50), .SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom}
        Me.chkIsolationValve = New System.Windows.Forms.CheckBox() With {.Name = "chkIsolationValve", .Bounds = New System.Drawing.Rectangle(80, 15, 130, 20), .Text = "Isolation Valve"}
        Me.lblBodyEnd = New System.Windows.Forms.Label() With {.Name = "lblBodyEnd", .Bounds = New System.Drawing.Rectangle(220, 15, 120, 17), .Text = "Body End"}
        Me.cbxBodyEndIsolationValve = New System.Windows.Forms.ComboBox() With {.Name = "cbxBodyEndIsolationValve", .Bounds = New System.Drawing.Rectangle(220, 35, 120, 21)}
        Me.lblTailEnd = New System.Windows.Forms.Label() With {.Name = "lblTailEnd", .Bounds = New System.Drawing.Rectangle(350, 15, 120, 17), .Text = "Tail End"}
        Me.cbxTailEndIsolationValve = New System.Windows.Forms.ComboBox() With {.Name = "cbxTailEndIsolationValve", .Bounds = New System.Drawing.Rectangle(350, 35, 120, 21)}
        Me.chkIsolationValveExtensions = New System.Windows.Forms.CheckBox() With {.Name = "chkIsolationValveExtensions", .Bounds = New System.Drawing.Rectangle(480, 15, 130, 20), .Text = "Extensions"}
        Me.chkIsolationValvePtPort = New System.Windows.Forms.CheckBox() With {.Name = "chkIsolationValvePtPort", .Bounds = New System.Drawing.Rectangle(480, 40, 130, 20), .Text = "PT Port"}
        Me.GroupBox3 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox3", .Bounds = New System.Drawing.Rectangle(10, 120, 620, 75), .Text = ""}
        Me.pbxStrainer = New System.Windows.Forms.PictureBox() With {.Name = "pbxStrainer", .Bounds = New System.Drawing.Rectangle(10, 15, 60, 50), .SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom}
        Me.chkStrainer = New System.Windows.Forms.CheckBox() With {.Name = "chkStrainer", .Bounds = New System.Drawing.Rectangle(80, 15, 130, 20), .Text = "Strainer"}
        Me.lblBodyEnd2 = New System.Windows.Forms.Label() With {.Name = "lblBodyEnd2", .Bounds = New System.Drawing.Rectangle(220, 15, 120, 17), .Text = "Body End"}
        Me.cbxBodyEndStrainer = New System.Windows.Forms.ComboBox() With {.Name = "cbxBodyEndStrainer", .Bounds = New System.Drawing.Rectangle(220, 35, 120, 21)}
        Me.lblTailEnd2 = New System.Windows.Forms.Label() With {.Name = "lblTailEnd2", .Bounds = New System.Drawing.Rectangle(350, 15, 120, 17), .Text = "Tail End"}
        Me.cbxTailEndStrainer = New System.Windows.Forms.ComboBox() With {.Name = "cbxTailEndStrainer", .Bounds = New System.Drawing.Rectangle(350, 35, 120, 21)}
        Me.chkStrainerExtensions = New System.Windows.Forms.CheckBox() With {.Name = "chkStrainerExtensions", .Bounds = New System.Drawing.Rectangle(480, 15, 130, 20), .Text = "Extensions"}
        Me.chkStrainerPtPort = New System.Windows.Forms.CheckBox() With {.Name = "chkStrainerPtPort", .Bounds = New System.Drawing.Rectangle(480, 40, 130, 20), .Text = "PT Port"}
        Me.GroupBox4 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox4", .Bounds = New System.Drawing.Rectangle(10, 200, 620, 100), .Text = ""}
        Me.pbxMBV = New System.Windows.Forms.PictureBox() With {.Name = "pbxMBV", .Bounds = New System.Drawing.Rectangle(10, 15, 60, 50), .SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom}
        Me.chkMBV = New System.Windows.Forms.CheckBox() With {.Name = "chkMBV", .Bounds = New System.Drawing.Rectangle(80, 15, 130, 20), .Text = "Manual Balance Valve"}
        Me.lblBodyEnd3 = New System.Windows.Forms.Label() With {.Name = "lblBodyEnd3", .Bounds = New System.Drawing.Rectangle(220, 15, 120, 17), .Text = "Body End"}
        Me.cbxBodyEndMbv = New System.Windows.Forms.ComboBox() With {.Name = "cbxBodyEndMbv", .Bounds = New System.Drawing.Rectangle(220, 35, 120, 21)}
        Me.lblTailEnd3 = New System.Windows.Forms.Label() With {.Name = "lblTailEnd3", .Bounds = New System.Drawing.Rectangle(350, 15, 120, 17), .Text = "Tail End"}
        Me.cbxTailEndMbv = New System.Windows.Forms.ComboBox() With {.Name = "cbxTailEndMbv", .Bounds = New System.Drawing.Rectangle(350, 35, 120, 21)}
        Me.chkMbvExtensions = New System.Windows.Forms.CheckBox() With {.Name = "chkMbvExtensions", .Bounds = New System.Drawing.Rectangle(480, 15, 130, 20), .Text = "Extensions"}
        Me.chkMbvPtPort = New System.Windows.Forms.CheckBox() With {.Name = "chkMbvPtPort", .Bounds = New System.Drawing.Rectangle(480, 40, 130, 20), .Text = "PT Port"}
        Me.lblMbvRange = New System.Windows.Forms.Label() With {.Name = "lblMbvRange", .Bounds = New System.Drawing.Rectangle(220, 65, 120, 17), .Text = "Range"}
        Me.cbxMbvGpmRange = New System.Windows.Forms.ComboBox() With {.Name = "cbxMbvGpmRange", .Bounds = New System.Drawing.Rectangle(350, 62, 120, 21)}
        Me.GroupBox5 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox5", .Bounds = New System.Drawing.Rectangle(10, 305, 620, 75), .Text = ""}
        Me.pbxUnion = New System.Windows.Forms.PictureBox() With {.Name = "pbxUnion", .Bounds = New System.Drawing.Rectangle(10, 15, 60, 50), .SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom}
        Me.chkUnion = New System.Windows.Forms.CheckBox() With {.Name = "chkUnion", .Bounds = New System.Drawing.Rectangle(80, 15, 130, 20), .Text = "Union"}
        Me.lblBodyEnd4 = New System.Windows.Forms.Label() With {.Name = "lblBodyEnd4", .Bounds = New System.Drawing.Rectangle(220, 15, 120, 17), .Text = "Body End"}
        Me.cbxBodyEndUnion = New System.Windows.Forms.ComboBox() With {.Name = "cbxBodyEndUnion", .Bounds = New System.Drawing.Rectangle(220, 35, 120, 21)}
        Me.lblTailEnd4 = New System.Windows.Forms.Label() With {.Name = "lblTailEnd4", .Bounds = New System.Drawing.Rectangle(350, 15, 120, 17), .Text = "Tail End"}
        Me.cbxTailEndUnion = New System.Windows.Forms.ComboBox() With {.Name = "cbxTailEndUnion", .Bounds = New System.Drawing.Rectangle(350, 35, 120, 21)}
        Me.chkUnionExtensions = New System.Windows.Forms.CheckBox() With {.Name = "chkUnionExtensions", .Bounds = New System.Drawing.Rectangle(480, 15, 130, 20), .Text = "Extensions"}
        Me.chkUnionPtPort = New System.Windows.Forms.CheckBox() With {.Name = "chkUnionPtPort", .Bounds = New System.Drawing.Rectangle(480, 40, 130, 20), .Text = "PT Port"}
        Me.pbxHose = New System.Windows.Forms.PictureBox() With {.Name = "pbxHose", .Bounds = New System.Drawing.Rectangle(20, 390, 60, 50), .SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom}
        Me.chkHoses = New System.Windows.Forms.CheckBox() With {.Name = "chkHoses", .Bounds = New System.Drawing.Rectangle(90, 390, 130, 20), .Text = "Hoses"}
        Me.lblHoseSize = New System.Windows.Forms.Label() With {.Name = "lblHoseSize", .Bounds = New System.Drawing.Rectangle(230, 390, 120, 17), .Text = "Hose Size"}
        Me.cbxSizeHoses = New System.Windows.Forms.ComboBox() With {.Name = "cbxSizeHoses", .Bounds = New System.Drawing.Rectangle(230, 410, 160, 21)}
        Me.btnUpdateSchedule = New System.Windows.Forms.Button() With {.Name = "btnUpdateSchedule", .Bounds = New System.Drawing.Rectangle(760, 585, 110, 25), .Text = "Update Schedule", .Enabled = False}
        Me.btnAddToSchedule = New System.Windows.Forms.Button() With {.Name = "btnAddToSchedule", .Bounds = New System.Drawing.Rectangle(880, 585, 110, 25), .Text = "Add to Schedule"}
        Me.GroupBox6.Controls.AddRange(New System.Windows.Forms.Control() {Me.radValvePipingPackage, Me.radComponentsOnly})
        Me.grpPipingApplication.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPipingValveType, Me.cbxValveType, Me.lblPipingValveModelNumber, Me.cbxValvePrdNumber, Me.lblPipingValveSize, Me.cbxValveSize, Me.lblPipingPipeSize, Me.cbxRunOutPipeSize, Me.lblPipingCoilSize, Me.cbxCoilSize, Me.lblFlowRate, Me.txtUserGPM, Me.lblGPMRange, Me.lblPipingValveLocation, Me.radSupply, Me.radReturn, Me.lblPipingExtensions, Me.chkExternalComponentsRequired})
        Me.grpPackageSelection.Controls.AddRange(New System.Windows.Forms.Control() {Me.pbxPiping, Me.pnlHidePackageSelection})
        Me.pnlHidePackageSelection.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.Label20, Me.Label21, Me.grpReturn, Me.grpSupply, Me.grpBypass, Me.grpHoses})
        Me.pnlBox2b.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxBox2BodyEnd, Me.cbxBox2TailEnd, Me.chkBox2PTPort})
        Me.pnlBox2a.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxBox2Component, Me.pnlBox2b})
        Me.pnlBox4b.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxBox4BodyEnd, Me.cbxBox4TailEnd, Me.chkBox4PTPort})
        Me.pnlBox4a.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxBox4Component, Me.pnlBox4b})
        Me.grpReturn.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlBox2a, Me.pnlBox4a})
        Me.pnlBox6b.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxBox6BodyEnd, Me.cbxBox6TailEnd, Me.chkBox6PTPort})
        Me.pnlBox6a.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxBox6Component, Me.pnlBox6b})
        Me.grpSupply.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlBox6a})
        Me.pnlBox9b.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxBox9BodyEnd, Me.cbxBox9TailEnd, Me.chkBox9PTPort})
        Me.pnlBox9a.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxBox9Component, Me.pnlBox9b})
        Me.grpBypass.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlBox9a})
        Me.pnlBox1a.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxBox1Component, Me.cbxBox1HoseSize})
        Me.grpHoses.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlBox1a})
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.pbxIsoValve, Me.chkIsolationValve, Me.lblBodyEnd, Me.cbxBodyEndIsolationValve, Me.lblTailEnd, Me.cbxTailEndIsolationValve, Me.chkIsolationValveExtensions, Me.chkIsolationValvePtPort})
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.pbxStrainer, Me.chkStrainer, Me.lblBodyEnd2, Me.cbxBodyEndStrainer, Me.lblTailEnd2, Me.cbxTailEndStrainer, Me.chkStrainerExtensions, Me.chkStrainerPtPort})
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.pbxMBV, Me.chkMBV, Me.lblBodyEnd3, Me.cbxBodyEndMbv, Me.lblTailEnd3, Me.cbxTailEndMbv, Me.chkMbvExtensions, Me.chkMbvPtPort, Me.lblMbvRange, Me.cbxMbvGpmRange})
        Me.GroupBox5.Controls.AddRange(New System.Windows.Forms.Control() {Me.pbxUnion, Me.chkUnion, Me.lblBodyEnd4, Me.cbxBodyEndUnion, Me.lblTailEnd4, Me.cbxTailEndUnion, Me.chkUnionExtensions, Me.chkUnionPtPort})
        Me.grpComponentSelection.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblViewImagePdf, Me.GroupBox2, Me.GroupBox3, Me.GroupBox4, Me.GroupBox5, Me.pbxHose, Me.chkHoses, Me.lblHoseSize, Me.cbxSizeHoses})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox6, Me.lnkStandardParts, Me.grpPipingApplication, Me.txtDisclaimerNonStandard, Me.txtOrderDisclaimer, Me.grpPackageSelection, Me.grpComponentSelection, Me.btnUpdateSchedule, Me.btnAddToSchedule})
        Me.Name = "uctPipingPackagePartSelector"
        Me.Size = New System.Drawing.Size(1000, 620)
        Me.radReturn.Checked = True
        Me.radValvePipingPackage.Checked = True
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents btnUpdateSchedule As System.Windows.Forms.Button
    Friend WithEvents txtDisclaimerNonStandard As System.Windows.Forms.TextBox
    Friend WithEvents btnAddToSchedule As System.Windows.Forms.Button
    Friend WithEvents grpPipingApplication As System.Windows.Forms.GroupBox
    Friend WithEvents grpPackageSelection As System.Windows.Forms.GroupBox
    Friend WithEvents pbxPiping As System.Windows.Forms.PictureBox
    Friend WithEvents cbxValveSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblPipingValveLocation As System.Windows.Forms.Label
    Friend WithEvents txtUserGPM As System.Windows.Forms.TextBox
    Friend WithEvents lblPipingExtensions As System.Windows.Forms.Label
    Friend WithEvents lblPipingValveSize As System.Windows.Forms.Label
    Friend WithEvents lblGPMRange As System.Windows.Forms.Label
    Friend WithEvents lblFlowRate As System.Windows.Forms.Label
    Friend WithEvents cbxBox1HoseSize As System.Windows.Forms.ComboBox
    Friend WithEvents radSupply As System.Windows.Forms.RadioButton
    Friend WithEvents radReturn As System.Windows.Forms.RadioButton
    Friend WithEvents chkExternalComponentsRequired As System.Windows.Forms.CheckBox
    Friend WithEvents cbxRunOutPipeSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblPipingPipeSize As System.Windows.Forms.Label
    Friend WithEvents cbxCoilSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblPipingCoilSize As System.Windows.Forms.Label
    Friend WithEvents cbxBox1Component As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBox6Component As System.Windows.Forms.ComboBox
    Friend WithEvents chkBox6PTPort As System.Windows.Forms.CheckBox
    Friend WithEvents cbxBox6TailEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBox6BodyEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBox4Component As System.Windows.Forms.ComboBox
    Friend WithEvents chkBox4PTPort As System.Windows.Forms.CheckBox
    Friend WithEvents cbxBox4TailEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBox4BodyEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBox2Component As System.Windows.Forms.ComboBox
    Friend WithEvents chkBox2PTPort As System.Windows.Forms.CheckBox
    Friend WithEvents cbxBox2TailEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBox2BodyEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBox9Component As System.Windows.Forms.ComboBox
    Friend WithEvents chkBox9PTPort As System.Windows.Forms.CheckBox
    Friend WithEvents cbxBox9TailEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBox9BodyEnd As System.Windows.Forms.ComboBox
    Friend WithEvents pnlBox2a As System.Windows.Forms.Panel
    Friend WithEvents pnlBox2b As System.Windows.Forms.Panel
    Friend WithEvents pnlBox1a As System.Windows.Forms.Panel
    Friend WithEvents pnlBox9a As System.Windows.Forms.Panel
    Friend WithEvents pnlBox9b As System.Windows.Forms.Panel
    Friend WithEvents pnlBox4a As System.Windows.Forms.Panel
    Friend WithEvents pnlBox4b As System.Windows.Forms.Panel
    Friend WithEvents pnlBox6a As System.Windows.Forms.Panel
    Friend WithEvents pnlBox6b As System.Windows.Forms.Panel
    Friend WithEvents pbxUnion As System.Windows.Forms.PictureBox
    Friend WithEvents pbxIsoValve As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMBV As System.Windows.Forms.PictureBox
    Friend WithEvents pbxStrainer As System.Windows.Forms.PictureBox
    Friend WithEvents pbxHose As System.Windows.Forms.PictureBox
    Friend WithEvents radValvePipingPackage As System.Windows.Forms.RadioButton
    Friend WithEvents radComponentsOnly As System.Windows.Forms.RadioButton
    Friend WithEvents grpComponentSelection As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
End Class
