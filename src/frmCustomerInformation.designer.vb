'*************************************************************************************************
' Customer Information Form Designer
'*************************************************************************************************
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomerInformation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomerInformation))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblCustomerContact = New System.Windows.Forms.Label()
        Me.txtCustomerContact = New System.Windows.Forms.TextBox()
        Me.txtCustomerCity = New System.Windows.Forms.TextBox()
        Me.lblCustomerCity = New System.Windows.Forms.Label()
        Me.txtCustomerCompany = New System.Windows.Forms.TextBox()
        Me.lblCustomerCompany = New System.Windows.Forms.Label()
        Me.txtCustomerAddress1 = New System.Windows.Forms.TextBox()
        Me.lblCustomerAddress = New System.Windows.Forms.Label()
        Me.txtCustomerState = New System.Windows.Forms.TextBox()
        Me.lblCustomerState = New System.Windows.Forms.Label()
        Me.txtCustomerAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCustomerZip = New System.Windows.Forms.TextBox()
        Me.lblCustomerZip = New System.Windows.Forms.Label()
        Me.txtCustomerCountry = New System.Windows.Forms.TextBox()
        Me.lblCustomerCountry = New System.Windows.Forms.Label()
        Me.txtCustomerPhone = New System.Windows.Forms.TextBox()
        Me.lblCustomerPhone = New System.Windows.Forms.Label()
        Me.txtCustomerFax = New System.Windows.Forms.TextBox()
        Me.lblCustomerFax = New System.Windows.Forms.Label()
        Me.txtCustomerEmail = New System.Windows.Forms.TextBox()
        Me.lblCustomerEmail = New System.Windows.Forms.Label()
        Me.txtCustomerNumber = New System.Windows.Forms.TextBox()
        Me.lblCustomerNumber = New System.Windows.Forms.Label()
        Me.grpCustomerInformation = New System.Windows.Forms.GroupBox()
        Me.grpDalvirixPartner = New System.Windows.Forms.GroupBox()
        Me.lblCustomerCountry2 = New System.Windows.Forms.Label()
        Me.cbxPartner = New System.Windows.Forms.ComboBox()
        Me.txtDalvirixCompany = New System.Windows.Forms.TextBox()
        Me.lblDalvirixContact = New System.Windows.Forms.Label()
        Me.txtDalvirixContact = New System.Windows.Forms.TextBox()
        Me.lblDalvirixCity = New System.Windows.Forms.Label()
        Me.txtDalvirixEmail = New System.Windows.Forms.TextBox()
        Me.txtDalvirixCity = New System.Windows.Forms.TextBox()
        Me.lblDalvirixEmail = New System.Windows.Forms.Label()
        Me.lblDalvirixCompany = New System.Windows.Forms.Label()
        Me.txtDalvirixFax = New System.Windows.Forms.TextBox()
        Me.lblDalvirixAddress = New System.Windows.Forms.Label()
        Me.lblDalvirixFax = New System.Windows.Forms.Label()
        Me.txtDalvirixAddress1 = New System.Windows.Forms.TextBox()
        Me.txtDalvirixPhone = New System.Windows.Forms.TextBox()
        Me.lblDalvirixState = New System.Windows.Forms.Label()
        Me.lblDalvirixPhone = New System.Windows.Forms.Label()
        Me.txtDalvirixState = New System.Windows.Forms.TextBox()
        Me.txtDalvirixCountry = New System.Windows.Forms.TextBox()
        Me.txtDalvirixAddress2 = New System.Windows.Forms.TextBox()
        Me.lblDalvirixCountry = New System.Windows.Forms.Label()
        Me.lblDalvirixZip = New System.Windows.Forms.Label()
        Me.txtDalvirixZip = New System.Windows.Forms.TextBox()
        Me.chkOverride = New System.Windows.Forms.CheckBox()
        Me.grpCustomerInformation.SuspendLayout()
        Me.grpDalvirixPartner.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(583, 476)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(502, 475)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblCustomerContact
        '
        Me.lblCustomerContact.Location = New System.Drawing.Point(6, 57)
        Me.lblCustomerContact.Name = "lblCustomerContact"
        Me.lblCustomerContact.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerContact.TabIndex = 2
        Me.lblCustomerContact.Text = "Contact:"
        Me.lblCustomerContact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerContact
        '
        Me.txtCustomerContact.Location = New System.Drawing.Point(126, 54)
        Me.txtCustomerContact.Name = "txtCustomerContact"
        Me.txtCustomerContact.Size = New System.Drawing.Size(176, 20)
        Me.txtCustomerContact.TabIndex = 3
        '
        'txtCustomerCity
        '
        Me.txtCustomerCity.Location = New System.Drawing.Point(126, 132)
        Me.txtCustomerCity.Name = "txtCustomerCity"
        Me.txtCustomerCity.Size = New System.Drawing.Size(176, 20)
        Me.txtCustomerCity.TabIndex = 8
        '
        'lblCustomerCity
        '
        Me.lblCustomerCity.Location = New System.Drawing.Point(6, 135)
        Me.lblCustomerCity.Name = "lblCustomerCity"
        Me.lblCustomerCity.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerCity.TabIndex = 7
        Me.lblCustomerCity.Text = "City:"
        Me.lblCustomerCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerCompany
        '
        Me.txtCustomerCompany.Location = New System.Drawing.Point(126, 28)
        Me.txtCustomerCompany.Name = "txtCustomerCompany"
        Me.txtCustomerCompany.Size = New System.Drawing.Size(176, 20)
        Me.txtCustomerCompany.TabIndex = 1
        '
        'lblCustomerCompany
        '
        Me.lblCustomerCompany.Location = New System.Drawing.Point(6, 31)
        Me.lblCustomerCompany.Name = "lblCustomerCompany"
        Me.lblCustomerCompany.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerCompany.TabIndex = 0
        Me.lblCustomerCompany.Text = "Company:"
        Me.lblCustomerCompany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerAddress1
        '
        Me.txtCustomerAddress1.Location = New System.Drawing.Point(126, 80)
        Me.txtCustomerAddress1.Name = "txtCustomerAddress1"
        Me.txtCustomerAddress1.Size = New System.Drawing.Size(176, 20)
        Me.txtCustomerAddress1.TabIndex = 5
        '
        'lblCustomerAddress
        '
        Me.lblCustomerAddress.Location = New System.Drawing.Point(6, 83)
        Me.lblCustomerAddress.Name = "lblCustomerAddress"
        Me.lblCustomerAddress.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerAddress.TabIndex = 4
        Me.lblCustomerAddress.Text = "Address:"
        Me.lblCustomerAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerState
        '
        Me.txtCustomerState.Location = New System.Drawing.Point(126, 158)
        Me.txtCustomerState.Name = "txtCustomerState"
        Me.txtCustomerState.Size = New System.Drawing.Size(92, 20)
        Me.txtCustomerState.TabIndex = 10
        '
        'lblCustomerState
        '
        Me.lblCustomerState.Location = New System.Drawing.Point(6, 161)
        Me.lblCustomerState.Name = "lblCustomerState"
        Me.lblCustomerState.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerState.TabIndex = 9
        Me.lblCustomerState.Text = "State/Province:"
        Me.lblCustomerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerAddress2
        '
        Me.txtCustomerAddress2.Location = New System.Drawing.Point(126, 106)
        Me.txtCustomerAddress2.Name = "txtCustomerAddress2"
        Me.txtCustomerAddress2.Size = New System.Drawing.Size(176, 20)
        Me.txtCustomerAddress2.TabIndex = 6
        '
        'txtCustomerZip
        '
        Me.txtCustomerZip.Location = New System.Drawing.Point(126, 184)
        Me.txtCustomerZip.Name = "txtCustomerZip"
        Me.txtCustomerZip.Size = New System.Drawing.Size(92, 20)
        Me.txtCustomerZip.TabIndex = 12
        '
        'lblCustomerZip
        '
        Me.lblCustomerZip.Location = New System.Drawing.Point(6, 187)
        Me.lblCustomerZip.Name = "lblCustomerZip"
        Me.lblCustomerZip.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerZip.TabIndex = 11
        Me.lblCustomerZip.Text = "Zip/Postal Code:"
        Me.lblCustomerZip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerCountry
        '
        Me.txtCustomerCountry.Location = New System.Drawing.Point(126, 210)
        Me.txtCustomerCountry.Name = "txtCustomerCountry"
        Me.txtCustomerCountry.Size = New System.Drawing.Size(127, 20)
        Me.txtCustomerCountry.TabIndex = 14
        '
        'lblCustomerCountry
        '
        Me.lblCustomerCountry.Location = New System.Drawing.Point(6, 213)
        Me.lblCustomerCountry.Name = "lblCustomerCountry"
        Me.lblCustomerCountry.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerCountry.TabIndex = 13
        Me.lblCustomerCountry.Text = "Country:"
        Me.lblCustomerCountry.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerPhone
        '
        Me.txtCustomerPhone.Location = New System.Drawing.Point(126, 236)
        Me.txtCustomerPhone.Name = "txtCustomerPhone"
        Me.txtCustomerPhone.Size = New System.Drawing.Size(127, 20)
        Me.txtCustomerPhone.TabIndex = 16
        '
        'lblCustomerPhone
        '
        Me.lblCustomerPhone.Location = New System.Drawing.Point(6, 239)
        Me.lblCustomerPhone.Name = "lblCustomerPhone"
        Me.lblCustomerPhone.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerPhone.TabIndex = 15
        Me.lblCustomerPhone.Text = "Phone:"
        Me.lblCustomerPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerFax
        '
        Me.txtCustomerFax.Location = New System.Drawing.Point(126, 262)
        Me.txtCustomerFax.Name = "txtCustomerFax"
        Me.txtCustomerFax.Size = New System.Drawing.Size(127, 20)
        Me.txtCustomerFax.TabIndex = 18
        '
        'lblCustomerFax
        '
        Me.lblCustomerFax.Location = New System.Drawing.Point(6, 265)
        Me.lblCustomerFax.Name = "lblCustomerFax"
        Me.lblCustomerFax.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerFax.TabIndex = 17
        Me.lblCustomerFax.Text = "Fax:"
        Me.lblCustomerFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerEmail
        '
        Me.txtCustomerEmail.Location = New System.Drawing.Point(126, 288)
        Me.txtCustomerEmail.Name = "txtCustomerEmail"
        Me.txtCustomerEmail.Size = New System.Drawing.Size(176, 20)
        Me.txtCustomerEmail.TabIndex = 20
        '
        'lblCustomerEmail
        '
        Me.lblCustomerEmail.Location = New System.Drawing.Point(6, 291)
        Me.lblCustomerEmail.Name = "lblCustomerEmail"
        Me.lblCustomerEmail.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerEmail.TabIndex = 19
        Me.lblCustomerEmail.Text = "E-Mail:"
        Me.lblCustomerEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerNumber
        '
        Me.txtCustomerNumber.Location = New System.Drawing.Point(126, 314)
        Me.txtCustomerNumber.Name = "txtCustomerNumber"
        Me.txtCustomerNumber.Size = New System.Drawing.Size(92, 20)
        Me.txtCustomerNumber.TabIndex = 22
        '
        'lblCustomerNumber
        '
        Me.lblCustomerNumber.Location = New System.Drawing.Point(6, 317)
        Me.lblCustomerNumber.Name = "lblCustomerNumber"
        Me.lblCustomerNumber.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerNumber.TabIndex = 21
        Me.lblCustomerNumber.Text = "Customer Number:"
        Me.lblCustomerNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpCustomerInformation
        '
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerCompany)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerNumber)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerContact)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerNumber)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerContact)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerCity)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerEmail)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerCity)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerEmail)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerCompany)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerFax)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerAddress)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerFax)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerAddress1)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerPhone)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerState)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerPhone)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerState)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerCountry)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerAddress2)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerCountry)
        Me.grpCustomerInformation.Controls.Add(Me.lblCustomerZip)
        Me.grpCustomerInformation.Controls.Add(Me.txtCustomerZip)
        Me.grpCustomerInformation.Location = New System.Drawing.Point(12, 35)
        Me.grpCustomerInformation.Name = "grpCustomerInformation"
        Me.grpCustomerInformation.Size = New System.Drawing.Size(320, 364)
        Me.grpCustomerInformation.TabIndex = 1
        Me.grpCustomerInformation.TabStop = False
        Me.grpCustomerInformation.Text = "Customer Information"
        '
        'grpDalvirixPartner
        '
        Me.grpDalvirixPartner.Controls.Add(Me.lblCustomerCountry2)
        Me.grpDalvirixPartner.Controls.Add(Me.cbxPartner)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixCompany)
        Me.grpDalvirixPartner.Controls.Add(Me.lblDalvirixContact)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixContact)
        Me.grpDalvirixPartner.Controls.Add(Me.lblDalvirixCity)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixEmail)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixCity)
        Me.grpDalvirixPartner.Controls.Add(Me.lblDalvirixEmail)
        Me.grpDalvirixPartner.Controls.Add(Me.lblDalvirixCompany)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixFax)
        Me.grpDalvirixPartner.Controls.Add(Me.lblDalvirixAddress)
        Me.grpDalvirixPartner.Controls.Add(Me.lblDalvirixFax)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixAddress1)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixPhone)
        Me.grpDalvirixPartner.Controls.Add(Me.lblDalvirixState)
        Me.grpDalvirixPartner.Controls.Add(Me.lblDalvirixPhone)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixState)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixCountry)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixAddress2)
        Me.grpDalvirixPartner.Controls.Add(Me.lblDalvirixCountry)
        Me.grpDalvirixPartner.Controls.Add(Me.lblDalvirixZip)
        Me.grpDalvirixPartner.Controls.Add(Me.txtDalvirixZip)
        Me.grpDalvirixPartner.Location = New System.Drawing.Point(338, 35)
        Me.grpDalvirixPartner.Name = "grpDalvirixPartner"
        Me.grpDalvirixPartner.Size = New System.Drawing.Size(320, 364)
        Me.grpDalvirixPartner.TabIndex = 2
        Me.grpDalvirixPartner.TabStop = False
        Me.grpDalvirixPartner.Text = "My Dalvirix Partner"
        '
        'lblCustomerCountry2
        '
        Me.lblCustomerCountry2.Location = New System.Drawing.Point(6, 31)
        Me.lblCustomerCountry2.Name = "lblCustomerCountry2"
        Me.lblCustomerCountry2.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerCountry2.TabIndex = 22
        Me.lblCustomerCountry2.Text = "Country:"
        Me.lblCustomerCountry2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxPartner
        '
        Me.cbxPartner.FormattingEnabled = True
        Me.cbxPartner.Location = New System.Drawing.Point(126, 28)
        Me.cbxPartner.Name = "cbxPartner"
        Me.cbxPartner.Size = New System.Drawing.Size(176, 21)
        Me.cbxPartner.TabIndex = 21
        '
        'txtDalvirixCompany
        '
        Me.txtDalvirixCompany.Location = New System.Drawing.Point(126, 68)
        Me.txtDalvirixCompany.Name = "txtDalvirixCompany"
        Me.txtDalvirixCompany.Size = New System.Drawing.Size(176, 20)
        Me.txtDalvirixCompany.TabIndex = 1
        '
        'lblDalvirixContact
        '
        Me.lblDalvirixContact.Location = New System.Drawing.Point(6, 97)
        Me.lblDalvirixContact.Name = "lblDalvirixContact"
        Me.lblDalvirixContact.Size = New System.Drawing.Size(114, 13)
        Me.lblDalvirixContact.TabIndex = 2
        Me.lblDalvirixContact.Text = "Contact:"
        Me.lblDalvirixContact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDalvirixContact
        '
        Me.txtDalvirixContact.Location = New System.Drawing.Point(126, 94)
        Me.txtDalvirixContact.Name = "txtDalvirixContact"
        Me.txtDalvirixContact.Size = New System.Drawing.Size(176, 20)
        Me.txtDalvirixContact.TabIndex = 3
        '
        'lblDalvirixCity
        '
        Me.lblDalvirixCity.Location = New System.Drawing.Point(6, 175)
        Me.lblDalvirixCity.Name = "lblDalvirixCity"
        Me.lblDalvirixCity.Size = New System.Drawing.Size(114, 13)
        Me.lblDalvirixCity.TabIndex = 7
        Me.lblDalvirixCity.Text = "City:"
        Me.lblDalvirixCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDalvirixEmail
        '
        Me.txtDalvirixEmail.Location = New System.Drawing.Point(126, 328)
        Me.txtDalvirixEmail.Name = "txtDalvirixEmail"
        Me.txtDalvirixEmail.Size = New System.Drawing.Size(176, 20)
        Me.txtDalvirixEmail.TabIndex = 20
        '
        'txtDalvirixCity
        '
        Me.txtDalvirixCity.Location = New System.Drawing.Point(126, 172)
        Me.txtDalvirixCity.Name = "txtDalvirixCity"
        Me.txtDalvirixCity.Size = New System.Drawing.Size(176, 20)
        Me.txtDalvirixCity.TabIndex = 8
        '
        'lblDalvirixEmail
        '
        Me.lblDalvirixEmail.Location = New System.Drawing.Point(6, 331)
        Me.lblDalvirixEmail.Name = "lblDalvirixEmail"
        Me.lblDalvirixEmail.Size = New System.Drawing.Size(114, 13)
        Me.lblDalvirixEmail.TabIndex = 19
        Me.lblDalvirixEmail.Text = "E-Mail:"
        Me.lblDalvirixEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDalvirixCompany
        '
        Me.lblDalvirixCompany.Location = New System.Drawing.Point(6, 71)
        Me.lblDalvirixCompany.Name = "lblDalvirixCompany"
        Me.lblDalvirixCompany.Size = New System.Drawing.Size(114, 13)
        Me.lblDalvirixCompany.TabIndex = 0
        Me.lblDalvirixCompany.Text = "Company:"
        Me.lblDalvirixCompany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDalvirixFax
        '
        Me.txtDalvirixFax.Location = New System.Drawing.Point(126, 302)
        Me.txtDalvirixFax.Name = "txtDalvirixFax"
        Me.txtDalvirixFax.Size = New System.Drawing.Size(127, 20)
        Me.txtDalvirixFax.TabIndex = 18
        '
        'lblDalvirixAddress
        '
        Me.lblDalvirixAddress.Location = New System.Drawing.Point(6, 123)
        Me.lblDalvirixAddress.Name = "lblDalvirixAddress"
        Me.lblDalvirixAddress.Size = New System.Drawing.Size(114, 13)
        Me.lblDalvirixAddress.TabIndex = 4
        Me.lblDalvirixAddress.Text = "Address:"
        Me.lblDalvirixAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDalvirixFax
        '
        Me.lblDalvirixFax.Location = New System.Drawing.Point(6, 305)
        Me.lblDalvirixFax.Name = "lblDalvirixFax"
        Me.lblDalvirixFax.Size = New System.Drawing.Size(114, 13)
        Me.lblDalvirixFax.TabIndex = 17
        Me.lblDalvirixFax.Text = "Fax:"
        Me.lblDalvirixFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDalvirixAddress1
        '
        Me.txtDalvirixAddress1.Location = New System.Drawing.Point(126, 120)
        Me.txtDalvirixAddress1.Name = "txtDalvirixAddress1"
        Me.txtDalvirixAddress1.Size = New System.Drawing.Size(176, 20)
        Me.txtDalvirixAddress1.TabIndex = 5
        '
        'txtDalvirixPhone
        '
        Me.txtDalvirixPhone.Location = New System.Drawing.Point(126, 276)
        Me.txtDalvirixPhone.Name = "txtDalvirixPhone"
        Me.txtDalvirixPhone.Size = New System.Drawing.Size(127, 20)
        Me.txtDalvirixPhone.TabIndex = 16
        '
        'lblDalvirixState
        '
        Me.lblDalvirixState.Location = New System.Drawing.Point(6, 201)
        Me.lblDalvirixState.Name = "lblDalvirixState"
        Me.lblDalvirixState.Size = New System.Drawing.Size(114, 13)
        Me.lblDalvirixState.TabIndex = 9
        Me.lblDalvirixState.Text = "State/Province:"
        Me.lblDalvirixState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDalvirixPhone
        '
        Me.lblDalvirixPhone.Location = New System.Drawing.Point(6, 279)
        Me.lblDalvirixPhone.Name = "lblDalvirixPhone"
        Me.lblDalvirixPhone.Size = New System.Drawing.Size(114, 13)
        Me.lblDalvirixPhone.TabIndex = 15
        Me.lblDalvirixPhone.Text = "Phone:"
        Me.lblDalvirixPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDalvirixState
        '
        Me.txtDalvirixState.Location = New System.Drawing.Point(126, 198)
        Me.txtDalvirixState.Name = "txtDalvirixState"
        Me.txtDalvirixState.Size = New System.Drawing.Size(92, 20)
        Me.txtDalvirixState.TabIndex = 10
        '
        'txtDalvirixCountry
        '
        Me.txtDalvirixCountry.Location = New System.Drawing.Point(126, 250)
        Me.txtDalvirixCountry.Name = "txtDalvirixCountry"
        Me.txtDalvirixCountry.Size = New System.Drawing.Size(127, 20)
        Me.txtDalvirixCountry.TabIndex = 14
        '
        'txtDalvirixAddress2
        '
        Me.txtDalvirixAddress2.Location = New System.Drawing.Point(126, 146)
        Me.txtDalvirixAddress2.Name = "txtDalvirixAddress2"
        Me.txtDalvirixAddress2.Size = New System.Drawing.Size(176, 20)
        Me.txtDalvirixAddress2.TabIndex = 6
        '
        'lblDalvirixCountry
        '
        Me.lblDalvirixCountry.Location = New System.Drawing.Point(6, 253)
        Me.lblDalvirixCountry.Name = "lblDalvirixCountry"
        Me.lblDalvirixCountry.Size = New System.Drawing.Size(114, 13)
        Me.lblDalvirixCountry.TabIndex = 13
        Me.lblDalvirixCountry.Text = "Country:"
        Me.lblDalvirixCountry.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDalvirixZip
        '
        Me.lblDalvirixZip.Location = New System.Drawing.Point(6, 227)
        Me.lblDalvirixZip.Name = "lblDalvirixZip"
        Me.lblDalvirixZip.Size = New System.Drawing.Size(114, 13)
        Me.lblDalvirixZip.TabIndex = 11
        Me.lblDalvirixZip.Text = "Zip/Postal Code:"
        Me.lblDalvirixZip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDalvirixZip
        '
        Me.txtDalvirixZip.Location = New System.Drawing.Point(126, 224)
        Me.txtDalvirixZip.Name = "txtDalvirixZip"
        Me.txtDalvirixZip.Size = New System.Drawing.Size(92, 20)
        Me.txtDalvirixZip.TabIndex = 12
        '
        'chkOverride
        '
        Me.chkOverride.AutoSize = True
        Me.chkOverride.Location = New System.Drawing.Point(12, 12)
        Me.chkOverride.Name = "chkOverride"
        Me.chkOverride.Size = New System.Drawing.Size(163, 17)
        Me.chkOverride.TabIndex = 0
        Me.chkOverride.Text = "Override for current schedule"
        Me.chkOverride.UseVisualStyleBackColor = True
        '
        'frmCustomerInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 511)
        Me.Controls.Add(Me.chkOverride)
        Me.Controls.Add(Me.grpDalvirixPartner)
        Me.Controls.Add(Me.grpCustomerInformation)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomerInformation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Information"
        Me.grpCustomerInformation.ResumeLayout(False)
        Me.grpCustomerInformation.PerformLayout()
        Me.grpDalvirixPartner.ResumeLayout(False)
        Me.grpDalvirixPartner.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblCustomerContact As System.Windows.Forms.Label
    Friend WithEvents txtCustomerContact As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomerCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerCity As System.Windows.Forms.Label
    Friend WithEvents txtCustomerCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerCompany As System.Windows.Forms.Label
    Friend WithEvents txtCustomerAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerAddress As System.Windows.Forms.Label
    Friend WithEvents txtCustomerState As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerState As System.Windows.Forms.Label
    Friend WithEvents txtCustomerAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomerZip As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerZip As System.Windows.Forms.Label
    Friend WithEvents txtCustomerCountry As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerCountry As System.Windows.Forms.Label
    Friend WithEvents txtCustomerPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerPhone As System.Windows.Forms.Label
    Friend WithEvents txtCustomerFax As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerFax As System.Windows.Forms.Label
    Friend WithEvents txtCustomerEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerEmail As System.Windows.Forms.Label
    Friend WithEvents txtCustomerNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerNumber As System.Windows.Forms.Label
    Friend WithEvents grpCustomerInformation As System.Windows.Forms.GroupBox
    Friend WithEvents grpDalvirixPartner As System.Windows.Forms.GroupBox
    Friend WithEvents txtDalvirixCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblDalvirixContact As System.Windows.Forms.Label
    Friend WithEvents txtDalvirixContact As System.Windows.Forms.TextBox
    Friend WithEvents lblDalvirixCity As System.Windows.Forms.Label
    Friend WithEvents txtDalvirixEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtDalvirixCity As System.Windows.Forms.TextBox
    Friend WithEvents lblDalvirixEmail As System.Windows.Forms.Label
    Friend WithEvents lblDalvirixCompany As System.Windows.Forms.Label
    Friend WithEvents txtDalvirixFax As System.Windows.Forms.TextBox
    Friend WithEvents lblDalvirixAddress As System.Windows.Forms.Label
    Friend WithEvents lblDalvirixFax As System.Windows.Forms.Label
    Friend WithEvents txtDalvirixAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDalvirixPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblDalvirixState As System.Windows.Forms.Label
    Friend WithEvents lblDalvirixPhone As System.Windows.Forms.Label
    Friend WithEvents txtDalvirixState As System.Windows.Forms.TextBox
    Friend WithEvents txtDalvirixCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtDalvirixAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDalvirixCountry As System.Windows.Forms.Label
    Friend WithEvents lblDalvirixZip As System.Windows.Forms.Label
    Friend WithEvents txtDalvirixZip As System.Windows.Forms.TextBox
    Friend WithEvents chkOverride As System.Windows.Forms.CheckBox
    Friend WithEvents lblCustomerCountry2 As System.Windows.Forms.Label
    Friend WithEvents cbxPartner As System.Windows.Forms.ComboBox
End Class
