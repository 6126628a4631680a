<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShippingInformation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShippingInformation))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblCustomerContact = New System.Windows.Forms.Label()
        Me.txtShippingContact = New System.Windows.Forms.TextBox()
        Me.txtShippingCity = New System.Windows.Forms.TextBox()
        Me.lblCustomerCity = New System.Windows.Forms.Label()
        Me.txtShippingCompany = New System.Windows.Forms.TextBox()
        Me.lblCustomerCompany = New System.Windows.Forms.Label()
        Me.txtShippingAddress1 = New System.Windows.Forms.TextBox()
        Me.lblCustomerAddress = New System.Windows.Forms.Label()
        Me.lblCustomerState = New System.Windows.Forms.Label()
        Me.txtShippingAddress2 = New System.Windows.Forms.TextBox()
        Me.txtShippingZip = New System.Windows.Forms.TextBox()
        Me.lblCustomerZip = New System.Windows.Forms.Label()
        Me.lblCustomerCountry = New System.Windows.Forms.Label()
        Me.txtShippingPhone = New System.Windows.Forms.TextBox()
        Me.lblCustomerPhone = New System.Windows.Forms.Label()
        Me.txtShippingFax = New System.Windows.Forms.TextBox()
        Me.lblCustomerFax = New System.Windows.Forms.Label()
        Me.txtShippingEmail = New System.Windows.Forms.TextBox()
        Me.lblCustomerEmail = New System.Windows.Forms.Label()
        Me.txtShippingNumber = New System.Windows.Forms.TextBox()
        Me.lblCustomerNumber = New System.Windows.Forms.Label()
        Me.grpShippingInformation = New System.Windows.Forms.GroupBox()
        Me.dtpShippingDelivery = New System.Windows.Forms.DateTimePicker()
        Me.cbxShippingPayment = New System.Windows.Forms.ComboBox()
        Me.cbxShippingMethod = New System.Windows.Forms.ComboBox()
        Me.cbxShippingCountry = New System.Windows.Forms.ComboBox()
        Me.cbxShippingState = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDalvirixSapNumber = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpSpecialRequests = New System.Windows.Forms.GroupBox()
        Me.optPreferGroupItems = New System.Windows.Forms.RadioButton()
        Me.chkPreferPhone = New System.Windows.Forms.CheckBox()
        Me.optPreferFastShipping = New System.Windows.Forms.RadioButton()
        Me.chkPreferEmail = New System.Windows.Forms.CheckBox()
        Me.optNoPreference = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtShippingSpecial = New System.Windows.Forms.TextBox()
        Me.txtShippingExpedite = New System.Windows.Forms.TextBox()
        Me.txtShippingAssembly = New System.Windows.Forms.TextBox()
        Me.chkShipping3 = New System.Windows.Forms.CheckBox()
        Me.chkShipping2 = New System.Windows.Forms.CheckBox()
        Me.chkShipping1 = New System.Windows.Forms.CheckBox()
        Me.grpShippingInformation.SuspendLayout()
        Me.grpSpecialRequests.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(583, 463)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(502, 463)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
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
        'txtShippingContact
        '
        Me.txtShippingContact.Location = New System.Drawing.Point(126, 54)
        Me.txtShippingContact.Name = "txtShippingContact"
        Me.txtShippingContact.Size = New System.Drawing.Size(176, 20)
        Me.txtShippingContact.TabIndex = 3
        '
        'txtShippingCity
        '
        Me.txtShippingCity.Location = New System.Drawing.Point(126, 132)
        Me.txtShippingCity.Name = "txtShippingCity"
        Me.txtShippingCity.Size = New System.Drawing.Size(176, 20)
        Me.txtShippingCity.TabIndex = 8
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
        'txtShippingCompany
        '
        Me.txtShippingCompany.Location = New System.Drawing.Point(126, 28)
        Me.txtShippingCompany.Name = "txtShippingCompany"
        Me.txtShippingCompany.Size = New System.Drawing.Size(176, 20)
        Me.txtShippingCompany.TabIndex = 1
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
        'txtShippingAddress1
        '
        Me.txtShippingAddress1.Location = New System.Drawing.Point(126, 80)
        Me.txtShippingAddress1.Name = "txtShippingAddress1"
        Me.txtShippingAddress1.Size = New System.Drawing.Size(176, 20)
        Me.txtShippingAddress1.TabIndex = 5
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
        'lblCustomerState
        '
        Me.lblCustomerState.Location = New System.Drawing.Point(6, 161)
        Me.lblCustomerState.Name = "lblCustomerState"
        Me.lblCustomerState.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerState.TabIndex = 9
        Me.lblCustomerState.Text = "State/Province:"
        Me.lblCustomerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtShippingAddress2
        '
        Me.txtShippingAddress2.Location = New System.Drawing.Point(126, 106)
        Me.txtShippingAddress2.Name = "txtShippingAddress2"
        Me.txtShippingAddress2.Size = New System.Drawing.Size(176, 20)
        Me.txtShippingAddress2.TabIndex = 6
        '
        'txtShippingZip
        '
        Me.txtShippingZip.Location = New System.Drawing.Point(126, 184)
        Me.txtShippingZip.Name = "txtShippingZip"
        Me.txtShippingZip.Size = New System.Drawing.Size(92, 20)
        Me.txtShippingZip.TabIndex = 12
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
        'lblCustomerCountry
        '
        Me.lblCustomerCountry.Location = New System.Drawing.Point(6, 213)
        Me.lblCustomerCountry.Name = "lblCustomerCountry"
        Me.lblCustomerCountry.Size = New System.Drawing.Size(114, 13)
        Me.lblCustomerCountry.TabIndex = 13
        Me.lblCustomerCountry.Text = "Country:"
        Me.lblCustomerCountry.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtShippingPhone
        '
        Me.txtShippingPhone.Location = New System.Drawing.Point(126, 236)
        Me.txtShippingPhone.Name = "txtShippingPhone"
        Me.txtShippingPhone.Size = New System.Drawing.Size(127, 20)
        Me.txtShippingPhone.TabIndex = 16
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
        'txtShippingFax
        '
        Me.txtShippingFax.Location = New System.Drawing.Point(126, 262)
        Me.txtShippingFax.Name = "txtShippingFax"
        Me.txtShippingFax.Size = New System.Drawing.Size(127, 20)
        Me.txtShippingFax.TabIndex = 18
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
        'txtShippingEmail
        '
        Me.txtShippingEmail.Location = New System.Drawing.Point(126, 288)
        Me.txtShippingEmail.Name = "txtShippingEmail"
        Me.txtShippingEmail.Size = New System.Drawing.Size(176, 20)
        Me.txtShippingEmail.TabIndex = 20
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
        'txtShippingNumber
        '
        Me.txtShippingNumber.Location = New System.Drawing.Point(126, 314)
        Me.txtShippingNumber.Name = "txtShippingNumber"
        Me.txtShippingNumber.Size = New System.Drawing.Size(92, 20)
        Me.txtShippingNumber.TabIndex = 22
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
        'grpShippingInformation
        '
        Me.grpShippingInformation.Controls.Add(Me.dtpShippingDelivery)
        Me.grpShippingInformation.Controls.Add(Me.cbxShippingPayment)
        Me.grpShippingInformation.Controls.Add(Me.cbxShippingMethod)
        Me.grpShippingInformation.Controls.Add(Me.cbxShippingCountry)
        Me.grpShippingInformation.Controls.Add(Me.cbxShippingState)
        Me.grpShippingInformation.Controls.Add(Me.txtShippingCompany)
        Me.grpShippingInformation.Controls.Add(Me.Label3)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerNumber)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerContact)
        Me.grpShippingInformation.Controls.Add(Me.txtDalvirixSapNumber)
        Me.grpShippingInformation.Controls.Add(Me.txtShippingNumber)
        Me.grpShippingInformation.Controls.Add(Me.txtShippingContact)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerCity)
        Me.grpShippingInformation.Controls.Add(Me.txtShippingEmail)
        Me.grpShippingInformation.Controls.Add(Me.txtShippingCity)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerEmail)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerCompany)
        Me.grpShippingInformation.Controls.Add(Me.txtShippingFax)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerAddress)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerFax)
        Me.grpShippingInformation.Controls.Add(Me.txtShippingAddress1)
        Me.grpShippingInformation.Controls.Add(Me.txtShippingPhone)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerState)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerPhone)
        Me.grpShippingInformation.Controls.Add(Me.Label6)
        Me.grpShippingInformation.Controls.Add(Me.Label5)
        Me.grpShippingInformation.Controls.Add(Me.Label4)
        Me.grpShippingInformation.Controls.Add(Me.txtShippingAddress2)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerCountry)
        Me.grpShippingInformation.Controls.Add(Me.lblCustomerZip)
        Me.grpShippingInformation.Controls.Add(Me.txtShippingZip)
        Me.grpShippingInformation.Location = New System.Drawing.Point(12, 12)
        Me.grpShippingInformation.Name = "grpShippingInformation"
        Me.grpShippingInformation.Size = New System.Drawing.Size(320, 474)
        Me.grpShippingInformation.TabIndex = 0
        Me.grpShippingInformation.TabStop = False
        Me.grpShippingInformation.Text = "Specify a Delivery Address"
        '
        'dtpShippingDelivery
        '
        Me.dtpShippingDelivery.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpShippingDelivery.Location = New System.Drawing.Point(126, 393)
        Me.dtpShippingDelivery.Name = "dtpShippingDelivery"
        Me.dtpShippingDelivery.Size = New System.Drawing.Size(92, 20)
        Me.dtpShippingDelivery.TabIndex = 28
        '
        'cbxShippingPayment
        '
        Me.cbxShippingPayment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxShippingPayment.FormattingEnabled = True
        Me.cbxShippingPayment.Location = New System.Drawing.Point(126, 419)
        Me.cbxShippingPayment.Name = "cbxShippingPayment"
        Me.cbxShippingPayment.Size = New System.Drawing.Size(141, 21)
        Me.cbxShippingPayment.TabIndex = 30
        '
        'cbxShippingMethod
        '
        Me.cbxShippingMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxShippingMethod.FormattingEnabled = True
        Me.cbxShippingMethod.Location = New System.Drawing.Point(126, 366)
        Me.cbxShippingMethod.Name = "cbxShippingMethod"
        Me.cbxShippingMethod.Size = New System.Drawing.Size(141, 21)
        Me.cbxShippingMethod.TabIndex = 26
        '
        'cbxShippingCountry
        '
        Me.cbxShippingCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxShippingCountry.FormattingEnabled = True
        Me.cbxShippingCountry.Location = New System.Drawing.Point(126, 210)
        Me.cbxShippingCountry.Name = "cbxShippingCountry"
        Me.cbxShippingCountry.Size = New System.Drawing.Size(127, 21)
        Me.cbxShippingCountry.TabIndex = 14
        '
        'cbxShippingState
        '
        Me.cbxShippingState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxShippingState.FormattingEnabled = True
        Me.cbxShippingState.Location = New System.Drawing.Point(126, 158)
        Me.cbxShippingState.Name = "cbxShippingState"
        Me.cbxShippingState.Size = New System.Drawing.Size(127, 21)
        Me.cbxShippingState.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 343)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Dalvirix SAP Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDalvirixSapNumber
        '
        Me.txtDalvirixSapNumber.Location = New System.Drawing.Point(126, 340)
        Me.txtDalvirixSapNumber.Name = "txtDalvirixSapNumber"
        Me.txtDalvirixSapNumber.Size = New System.Drawing.Size(92, 20)
        Me.txtDalvirixSapNumber.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 422)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Payment Method:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 396)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Requested Delivery:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 369)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Shipping Method:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpSpecialRequests
        '
        Me.grpSpecialRequests.Controls.Add(Me.optPreferGroupItems)
        Me.grpSpecialRequests.Controls.Add(Me.chkPreferPhone)
        Me.grpSpecialRequests.Controls.Add(Me.optPreferFastShipping)
        Me.grpSpecialRequests.Controls.Add(Me.chkPreferEmail)
        Me.grpSpecialRequests.Controls.Add(Me.optNoPreference)
        Me.grpSpecialRequests.Controls.Add(Me.Label2)
        Me.grpSpecialRequests.Controls.Add(Me.Label1)
        Me.grpSpecialRequests.Controls.Add(Me.txtShippingSpecial)
        Me.grpSpecialRequests.Controls.Add(Me.txtShippingExpedite)
        Me.grpSpecialRequests.Controls.Add(Me.txtShippingAssembly)
        Me.grpSpecialRequests.Controls.Add(Me.chkShipping3)
        Me.grpSpecialRequests.Controls.Add(Me.chkShipping2)
        Me.grpSpecialRequests.Controls.Add(Me.chkShipping1)
        Me.grpSpecialRequests.Location = New System.Drawing.Point(338, 12)
        Me.grpSpecialRequests.Name = "grpSpecialRequests"
        Me.grpSpecialRequests.Size = New System.Drawing.Size(319, 421)
        Me.grpSpecialRequests.TabIndex = 1
        Me.grpSpecialRequests.TabStop = False
        Me.grpSpecialRequests.Text = "Special Requests"
        '
        'optPreferGroupItems
        '
        Me.optPreferGroupItems.AutoSize = True
        Me.optPreferGroupItems.Location = New System.Drawing.Point(32, 255)
        Me.optPreferGroupItems.Name = "optPreferGroupItems"
        Me.optPreferGroupItems.Size = New System.Drawing.Size(240, 17)
        Me.optPreferGroupItems.TabIndex = 7
        Me.optPreferGroupItems.TabStop = True
        Me.optPreferGroupItems.Text = "Group items into as few shipments as possible"
        Me.optPreferGroupItems.UseVisualStyleBackColor = True
        '
        'chkPreferPhone
        '
        Me.chkPreferPhone.AutoSize = True
        Me.chkPreferPhone.Location = New System.Drawing.Point(164, 390)
        Me.chkPreferPhone.Name = "chkPreferPhone"
        Me.chkPreferPhone.Size = New System.Drawing.Size(57, 17)
        Me.chkPreferPhone.TabIndex = 12
        Me.chkPreferPhone.Text = "Phone"
        Me.chkPreferPhone.UseVisualStyleBackColor = True
        '
        'optPreferFastShipping
        '
        Me.optPreferFastShipping.AutoSize = True
        Me.optPreferFastShipping.Location = New System.Drawing.Point(32, 232)
        Me.optPreferFastShipping.Name = "optPreferFastShipping"
        Me.optPreferFastShipping.Size = New System.Drawing.Size(269, 17)
        Me.optPreferFastShipping.TabIndex = 6
        Me.optPreferFastShipping.TabStop = True
        Me.optPreferFastShipping.Text = "Fast Shipping: Ship items as they become available."
        Me.optPreferFastShipping.UseVisualStyleBackColor = True
        '
        'chkPreferEmail
        '
        Me.chkPreferEmail.AutoSize = True
        Me.chkPreferEmail.Location = New System.Drawing.Point(19, 390)
        Me.chkPreferEmail.Name = "chkPreferEmail"
        Me.chkPreferEmail.Size = New System.Drawing.Size(51, 17)
        Me.chkPreferEmail.TabIndex = 11
        Me.chkPreferEmail.Text = "Email"
        Me.chkPreferEmail.UseVisualStyleBackColor = True
        '
        'optNoPreference
        '
        Me.optNoPreference.AutoSize = True
        Me.optNoPreference.Checked = True
        Me.optNoPreference.Location = New System.Drawing.Point(32, 209)
        Me.optNoPreference.Name = "optNoPreference"
        Me.optNoPreference.Size = New System.Drawing.Size(94, 17)
        Me.optNoPreference.TabIndex = 5
        Me.optNoPreference.TabStop = True
        Me.optNoPreference.Text = "No Preference"
        Me.optNoPreference.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 368)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(228, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "If Dalvirix has questions, please contact me via:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 187)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Shipping Preference:"
        '
        'txtShippingSpecial
        '
        Me.txtShippingSpecial.Enabled = False
        Me.txtShippingSpecial.Location = New System.Drawing.Point(6, 310)
        Me.txtShippingSpecial.Multiline = True
        Me.txtShippingSpecial.Name = "txtShippingSpecial"
        Me.txtShippingSpecial.Size = New System.Drawing.Size(307, 46)
        Me.txtShippingSpecial.TabIndex = 9
        '
        'txtShippingExpedite
        '
        Me.txtShippingExpedite.Enabled = False
        Me.txtShippingExpedite.Location = New System.Drawing.Point(6, 128)
        Me.txtShippingExpedite.Multiline = True
        Me.txtShippingExpedite.Name = "txtShippingExpedite"
        Me.txtShippingExpedite.Size = New System.Drawing.Size(307, 46)
        Me.txtShippingExpedite.TabIndex = 3
        '
        'txtShippingAssembly
        '
        Me.txtShippingAssembly.Enabled = False
        Me.txtShippingAssembly.Location = New System.Drawing.Point(6, 53)
        Me.txtShippingAssembly.Multiline = True
        Me.txtShippingAssembly.Name = "txtShippingAssembly"
        Me.txtShippingAssembly.Size = New System.Drawing.Size(307, 46)
        Me.txtShippingAssembly.TabIndex = 1
        '
        'chkShipping3
        '
        Me.chkShipping3.AutoSize = True
        Me.chkShipping3.Location = New System.Drawing.Point(19, 287)
        Me.chkShipping3.Name = "chkShipping3"
        Me.chkShipping3.Size = New System.Drawing.Size(162, 17)
        Me.chkShipping3.TabIndex = 8
        Me.chkShipping3.Text = "Special Shipping Instructions"
        Me.chkShipping3.UseVisualStyleBackColor = True
        '
        'chkShipping2
        '
        Me.chkShipping2.AutoSize = True
        Me.chkShipping2.Location = New System.Drawing.Point(19, 105)
        Me.chkShipping2.Name = "chkShipping2"
        Me.chkShipping2.Size = New System.Drawing.Size(96, 17)
        Me.chkShipping2.TabIndex = 2
        Me.chkShipping2.Text = "Expedite Order"
        Me.chkShipping2.UseVisualStyleBackColor = True
        '
        'chkShipping1
        '
        Me.chkShipping1.AutoSize = True
        Me.chkShipping1.Location = New System.Drawing.Point(19, 30)
        Me.chkShipping1.Name = "chkShipping1"
        Me.chkShipping1.Size = New System.Drawing.Size(158, 17)
        Me.chkShipping1.TabIndex = 0
        Me.chkShipping1.Text = "Special Services - Assembly"
        Me.chkShipping1.UseVisualStyleBackColor = True
        '
        'frmShippingInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 498)
        Me.Controls.Add(Me.grpSpecialRequests)
        Me.Controls.Add(Me.grpShippingInformation)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShippingInformation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shipping Information"
        Me.grpShippingInformation.ResumeLayout(False)
        Me.grpShippingInformation.PerformLayout()
        Me.grpSpecialRequests.ResumeLayout(False)
        Me.grpSpecialRequests.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblCustomerContact As System.Windows.Forms.Label
    Friend WithEvents txtShippingContact As System.Windows.Forms.TextBox
    Friend WithEvents txtShippingCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerCity As System.Windows.Forms.Label
    Friend WithEvents txtShippingCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerCompany As System.Windows.Forms.Label
    Friend WithEvents txtShippingAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerAddress As System.Windows.Forms.Label
    Friend WithEvents lblCustomerState As System.Windows.Forms.Label
    Friend WithEvents txtShippingAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtShippingZip As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerZip As System.Windows.Forms.Label
    Friend WithEvents lblCustomerCountry As System.Windows.Forms.Label
    Friend WithEvents txtShippingPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerPhone As System.Windows.Forms.Label
    Friend WithEvents txtShippingFax As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerFax As System.Windows.Forms.Label
    Friend WithEvents txtShippingEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerEmail As System.Windows.Forms.Label
    Friend WithEvents txtShippingNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerNumber As System.Windows.Forms.Label
    Friend WithEvents grpShippingInformation As System.Windows.Forms.GroupBox
    Friend WithEvents grpSpecialRequests As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtShippingSpecial As System.Windows.Forms.TextBox
    Friend WithEvents txtShippingExpedite As System.Windows.Forms.TextBox
    Friend WithEvents txtShippingAssembly As System.Windows.Forms.TextBox
    Friend WithEvents chkShipping3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkShipping2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkShipping1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferPhone As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferEmail As System.Windows.Forms.CheckBox
    Friend WithEvents cbxShippingCountry As System.Windows.Forms.ComboBox
    Friend WithEvents cbxShippingState As System.Windows.Forms.ComboBox
    Friend WithEvents optPreferGroupItems As System.Windows.Forms.RadioButton
    Friend WithEvents optPreferFastShipping As System.Windows.Forms.RadioButton
    Friend WithEvents optNoPreference As System.Windows.Forms.RadioButton
    Friend WithEvents dtpShippingDelivery As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbxShippingPayment As System.Windows.Forms.ComboBox
    Friend WithEvents cbxShippingMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDalvirixSapNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
