''' <summary>
''' Edits a project's shipping and customer information, and separately drives the emailing of a
''' project's schedule. Initialize fills the combo lists first; LoadCustomerFields then copies
''' stored values into every text box, combo, date picker, check box and radio button, keyed by the
''' control name minus its three-letter prefix. btnOK_Click writes the enabled controls back under
''' the same keys, so loading and saving must keep the same naming rule. The shared EmailSchedule
''' needs no instance of this form: it checks the schedule, keeps showing a customer information
''' form until seven required fields are filled, writes a .bel and an .xls file to the temp folder
''' and opens a mail message carrying them. CurrentProject is the only state the instance methods
''' share, and it must be set before any load or save.
''' </summary>
Public Class frmShippingInformation

    ''' <summary>
    ''' Project that LoadCustomerFields reads from and btnOK_Click writes to; Initialize assigns it,
    ''' and with no project assigned both methods would throw when they call through it.
    ''' </summary>
    Public CurrentProject As DalvirixProject

    ''' <summary>
    ''' Prepares the attachments and opens an email to the address in the customer form's Dalvirix
    ''' email field. Each early Exit Sub ends the attempt with no message opened: a declined
    ''' schedule warning, a customer form left without OK, a failed file save, or both email routes
    ''' failing.
    ''' </summary>
    Public Shared Sub EmailSchedule(belProject As DalvirixProject)

        Dim errMsg As String = String.Empty

        'First make sure the schedule is fully defined.
        errMsg = belProject.ValveSizerForm.DalvirixSchedule.ValidateSchedulesForSaving

        ' ValidateSchedulesForSaving returns an empty string when the schedule is complete; any
        ' other text describes what is missing, and the user can still go on with any answer
        ' except No.
        If errMsg <> String.Empty Then
            Dim assembliesForm As New frmAssembliesNotConfigured
            assembliesForm.Initialize(errMsg)
            If assembliesForm.ShowDialog() = DialogResult.No Then Exit Sub
            errMsg = String.Empty
        End If

        Dim boolInfoMissing As Boolean
        Dim frm As frmCustomerInformation

        ' boolInfoMissing is True when at least one required field is empty. Each pass builds a fresh
        ' form from the project, so the next check sees what the user saved. The loop ends only
        ' when all seven fields are filled in or the user leaves the form without OK.
        Do

            boolInfoMissing = False

            'See if the customer information was filled in on the project's customer information tab. We'll check the
            'key controls needed to send the schedule.
            frm = New frmCustomerInformation
            ' The form is loaded from DalvirixGlobals.Current.Project, not from belProject, so the
            ' required-field check and the customer number read later both come from the global
            ' current project.
            frm.InitializeForProject(DalvirixGlobals.Current.Project)

            'Turn on override so the fields are enabled all the time.
            frm.chkOverride.Checked = True

            'Find any empty required fields and highlight them.
            For Each currentControl As Control In New TextBox() {frm.txtCustomerCompany, frm.txtCustomerAddress1, frm.txtCustomerCity, frm.txtCustomerState,
                                                                 frm.txtCustomerZip, frm.txtCustomerCountry, frm.txtCustomerNumber}
                ' Only these seven text boxes are required; the Dalvirix email read after the loop
                ' is not among them and may be empty.
                If currentControl.Text = String.Empty Then
                    boolInfoMissing = True
                    currentControl.BackColor = Color.Orange
                End If
            Next

            If boolInfoMissing Then
                DalvirixMessageBox.ShowMessage("Please fill in the indicated fields before emailing the SelectPro schedule.")
                frm.ShowDialog()
                If frm.DialogResult <> DialogResult.OK Then Exit Sub
                ' Only forms that needed editing are disposed inside the loop; the pass that finds
                ' nothing missing keeps its form alive, because the code after the loop reads from
                ' it.
                frm.Dispose()
            End If

            'OK, all required fields filled in and the user clicked the OK button. Now get the customer number and
            'dalvirix email.
        Loop While boolInfoMissing

        ' frm is always the form from the final pass, where every required field was filled, so
        ' customerNumber is never empty here.
        Dim customerNumber As String = frm.txtCustomerNumber.Text
        Dim dalvirixEmail As String = frm.txtDalvirixEmail.Text
        frm.Dispose()

        ' Both temp files share this base name. When the cleaned, trimmed name is empty, the files
        ' become Schedule.bel and Schedule.xls.
        Dim projectName = Aldenor.IO.SwFile.FileSpecCleanFileName(belProject.ProjectName, "", Nothing).Trim
        If projectName = String.Empty Then projectName = "Schedule"

        'Save the Schedule.
        Dim attachSchedule As String = DalvirixGlobals.Current.TempFilePath(False) & "\" & projectName & ".bel"
        Dim xml = belProject.GenerateBelXmlDocument
        ' Save reports failure as returned text, empty on success; on failure the user is warned
        ' and no mail is built.
        errMsg = Aldenor.Xml.SwXml.Save(xml, attachSchedule)
        If errMsg <> String.Empty Then
            Dim msg = "Cannot save the file '" & IO.SwFile.FileSpecFileName(attachSchedule) & "': " & errMsg
            MessageBox.Show(msg, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Now save the Dalvirix workbook.
        Dim attachExcel As String = DalvirixGlobals.Current.TempFilePath(False) & "\" & projectName & ".xls"
        ' GenerateExcelWorkbook follows the same rule: an empty return means the workbook was
        ' written.
        errMsg = belProject.GenerateExcelWorkbook(attachExcel, True)
        If errMsg <> String.Empty Then
            Dim msg = "Cannot save the file '" & IO.SwFile.FileSpecFileName(attachExcel) & "': " & errMsg
            MessageBox.Show(msg, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The subject uses the raw project name, not the cleaned file name. Example: customer
        ' number 1234 and project Plant A give "RFQ: Customer #1234, Project Plant A"; with no
        ' project name it is just "RFQ: Customer #1234".
        Dim subject = "RFQ: Customer #" & customerNumber
        If belProject.ProjectName <> String.Empty Then subject &= ", Project " & belProject.ProjectName

        'Try to use Outlook to send the email.
        'This attempt to get the outlook application MUST be Outlook 2010 or higher. If 2007 is also installed, the code defaults to that version.
        Try
            ' Any exception in this block, from creating the Outlook Application through Display,
            ' sends control to the mailto fallback, including the case where Outlook cannot be
            ' started through COM.
            Dim outlookApp As Microsoft.Office.Interop.Outlook.Application = New Microsoft.Office.Interop.Outlook.Application
            Dim mailItem As Microsoft.Office.Interop.Outlook.MailItem = outlookApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
            mailItem.To = dalvirixEmail
            mailItem.Subject = subject
            mailItem.Attachments.Add(attachSchedule)
            mailItem.Attachments.Add(attachExcel)
            ' Display opens the message window for the user to review and send; this code never
            ' sends it.
            mailItem.Display()
        Catch ex1 As Exception
            Try
                'OK, try sending the email using the Default (Browser based) email program.
                Dim body = "mailto:" & dalvirixEmail & "?subject=" & Uri.EscapeDataString(subject) & "&attachment=" & Chr(34) & attachSchedule & Chr(34)
                ' Process.Start hands the mailto string to whatever program the system has
                ' registered for that scheme.
                Process.Start(body)
                Exit Sub
            Catch ex2 As Exception
                ' Both failures are shown, the Outlook one first, one per line.
                Dim msg = ex1.Message & vbCrLf & ex2.Message
                DalvirixMessageBox.ShowError(msg)
                Exit Sub
            End Try
        End Try

        ' This is reached only when Outlook opened the message; the fallback and every earlier exit
        ' skip these deletes.
        Aldenor.IO.SwFile.FileDelete(attachSchedule, False, "")
        ' Attachments added by path default to by-value copies inside the mail item, so deleting
        ' the temp files after Display leaves the open message's attachments in place.
        Aldenor.IO.SwFile.FileDelete(attachExcel, False, "")
    End Sub

    ''' <remarks>Project-based Customer Information is stored in the project's Customer Information tab.
    ''' When this form is shown, the fields must be loaded with the data that's already saved in the 
    ''' project.
    ''' </remarks>
    Public Sub Initialize(belProject As DalvirixProject)

        ' Assigned first because LoadCustomerFields reads every stored value through it.
        CurrentProject = belProject

        'Translate text.
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        ' Each list is cleared before it is filled, so calling Initialize again does not duplicate
        ' items. The lists must be filled before LoadCustomerFields, which selects saved values
        ' among these items.
        Me.cbxShippingCountry.Items.Clear()
        ' The shown text differs from the stored value; cbxShippingCountry_SelectedIndexChanged
        ' switches the state list on the values US and CA.
        Me.cbxShippingCountry.Items.Add(New Aldenor.Windows.Forms.SwListBoxItem("United States", "US"))
        Me.cbxShippingCountry.Items.Add(New Aldenor.Windows.Forms.SwListBoxItem("Canada", "CA"))

        Me.cbxShippingState.Items.Clear()
        ' Until a country is chosen, the state list holds all US entries followed by all Canadian
        ' ones; selecting a saved country during LoadCustomerFields may narrow it through the
        ' SelectedIndexChanged handler.
        Me.cbxShippingState.Items.AddRange(Me.GetUsStatesList().ToArray)
        Me.cbxShippingState.Items.AddRange(Me.GetCaProvincesList().ToArray)

        Me.cbxShippingPayment.Items.Clear()
        ' Payment items use the same string as text and value, so the stored value matches what
        ' the user saw.
        Me.cbxShippingPayment.Items.Add(New Aldenor.Windows.Forms.SwListBoxItem("Invoice", "Invoice"))
        Me.cbxShippingPayment.Items.Add(New Aldenor.Windows.Forms.SwListBoxItem("Credit Card", "Credit Card"))

        Me.cbxShippingMethod.Items.Clear()
        Me.cbxShippingMethod.Items.AddRange(Me.GetShippingMethodsList().ToArray)

        LoadCustomerFields()

        ' Each radio button loads its own stored flag, so all three can come back False; No
        ' preference is then chosen so one option is always set.
        If (Not Me.optPreferFastShipping.Checked) AndAlso (Not Me.optPreferGroupItems.Checked) Then
            Me.optNoPreference.Checked = True
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Only hides the form: nothing is written to the project, and DialogResult is not set to
        ' OK here.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Load the controls from either the default customer fields saved in the project Or the values already assigned to the DalvirixProject object.
    ''' </summary>
    Private Sub LoadCustomerFields()
        ' The runtime type is matched exactly against the list, so a control whose class derives
        ' from one of these types is skipped rather than loaded.
        For Each ctrl As Control In Aldenor.Windows.Forms.SwForm.GetAllControls(Me)
            Dim types = New List(Of Type) From {GetType(System.Windows.Forms.TextBox), GetType(System.Windows.Forms.ComboBox), GetType(System.Windows.Forms.DateTimePicker),
                                                GetType(System.Windows.Forms.RadioButton), GetType(System.Windows.Forms.CheckBox)}

            If Not types.Contains(ctrl.GetType) Then Continue For

            ' Mid is 1-based, so starting at 4 drops the three-letter prefix: txtShippingZip
            ' becomes the key ShippingZip.
            Dim ctrlName As String = Mid(ctrl.Name, 4)
            Dim ctrlValue As String = CurrentProject.GetCustomerInformationField(ctrlName, True)
            ' Example: txtShippingCity reads ShippingCity first and, if that is empty,
            ' CustomerCity.
            If ctrlValue = String.Empty Then
                'If there's no value in the control, see if it was saved as a default customer information field with
                '"Customer" in place of "Shipping" in the control name.
                ctrlValue = CurrentProject.GetCustomerInformationField(ctrlName.Replace("Shipping", "Customer"), False)
            End If

            If ctrl.GetType Is GetType(TextBox) Then
                ctrl.Text = ctrlValue
            ElseIf ctrl.GetType Is GetType(ComboBox) Then
                ' Saved combo values are item values such as B1, which this call matches against
                ' either text or value; a value that selects nothing is then set as plain text.
                Aldenor.Windows.Forms.SwComboBox.SelectSwListBoxItemTextValue(ctrl, ctrlValue)
                If ctrl.Text = String.Empty Then
                    'If the control text was not selected, then try to set the text explicitly to the control value..
                    Aldenor.Windows.Forms.SwComboBox.SetText(ctrl, ctrlValue)
                End If
            ElseIf ctrl.GetType Is GetType(DateTimePicker) Then
                ctrl.Text = ctrlValue
            ElseIf ctrl.GetType Is GetType(CheckBox) Then
                ' Check boxes and radio buttons hold the "True" or "False" strings written by
                ' btnOK_Click, which SwBoolean.Parse turns back into a checked state.
                DirectCast(ctrl, CheckBox).Checked = Aldenor.Types.SwBoolean.Parse(ctrlValue)
            ElseIf ctrl.GetType Is GetType(RadioButton) Then
                DirectCast(ctrl, RadioButton).Checked = Aldenor.Types.SwBoolean.Parse(ctrlValue)
            End If
        Next
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        ' Disabled controls are skipped, so a shipping text box whose check box is off keeps
        ' whatever the project already held under its key.
        For Each ctrl As Control In Aldenor.Windows.Forms.SwForm.GetAllControls(Me)
            If ctrl.Enabled = False Then Continue For
            Dim types = New List(Of Type) From {GetType(System.Windows.Forms.TextBox), GetType(System.Windows.Forms.ComboBox), GetType(System.Windows.Forms.DateTimePicker), GetType(System.Windows.Forms.RadioButton),
                GetType(System.Windows.Forms.CheckBox)}
            If Not types.Contains(ctrl.GetType) Then Continue For

            Dim ctrlValue As String = String.Empty
            If ctrl.GetType Is GetType(TextBox) Then
                ctrlValue = ctrl.Text
            ElseIf ctrl.GetType Is GetType(ComboBox) Then
                ' Combos store the item value, not the shown text: "US" rather than "United
                ' States", or "B1" rather than "UPS Ground". A stored value shown as plain text
                ' is kept as that text.
                ctrlValue = Aldenor.Windows.Forms.SwComboBox.GetSelectedSwListBoxItemValue(ctrl)
                If ctrlValue = String.Empty Then ctrlValue = ctrl.Text
            ElseIf ctrl.GetType Is GetType(DateTimePicker) Then
                ' Only the date part is kept, as midnight of that day, formatted by
                ' DateTime.ToString in the current culture; LoadCustomerFields assigns that string
                ' back to the picker's Text.
                ctrlValue = DirectCast(ctrl, DateTimePicker).Value.Date.ToString
            ElseIf ctrl.GetType Is GetType(CheckBox) Then
                ' Booleans are stored as the strings "True" or "False".
                ctrlValue = DirectCast(ctrl, CheckBox).Checked.ToString
            ElseIf ctrl.GetType Is GetType(RadioButton) Then
                ctrlValue = DirectCast(ctrl, RadioButton).Checked.ToString
            End If

            ' Same key rule as LoadCustomerFields, so txtShippingZip saves under ShippingZip;
            ' saving never falls back to the Customer names.
            Dim ctrlName As String = Mid(ctrl.Name, 4)
            Me.CurrentProject.SetCustomerInformationField(ctrlName, ctrlValue)
        Next

        ' Setting DialogResult closes a form shown with ShowDialog and reports OK to the caller.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub chkShipping1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkShipping1.CheckedChanged
        ' Disabling the box also keeps it out of btnOK_Click's save loop; chkShipping2 and
        ' chkShipping3 follow the same rule for their boxes.
        Me.txtShippingAssembly.Enabled = chkShipping1.Checked
    End Sub

    Private Sub chkShipping2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkShipping2.CheckedChanged
        Me.txtShippingExpedite.Enabled = chkShipping2.Checked
    End Sub

    Private Sub chkShipping3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkShipping3.CheckedChanged
        Me.txtShippingSpecial.Enabled = chkShipping3.Checked
    End Sub

    ''' <summary>
    ''' Returns the storage keys of the form's TextBox controls only, prefix dropped and in the
    ''' order GetAllControls gives, so txtShippingCity yields ShippingCity; combos, pickers, check
    ''' boxes and radio buttons are left out even though btnOK_Click also saves them.
    ''' </summary>
    Public Function GetCustomerInformationFieldNames() As List(Of String)
        Dim customerNames As New List(Of String)

        For Each ctrl As Control In Aldenor.Windows.Forms.SwForm.GetAllControls(Me)
            If ctrl.GetType IsNot GetType(TextBox) Then Continue For

            Dim targetCtrl As TextBox = DirectCast(ctrl, TextBox)
            Dim ctrlName As String = Mid(targetCtrl.Name, 4)
            customerNames.Add(ctrlName)
        Next

        Return customerNames
    End Function

    Private Sub cbxShippingCountry_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbxShippingCountry.SelectedIndexChanged
        ' Read before Clear, which drops the current selection.
        Dim currentState As String = Aldenor.Windows.Forms.SwComboBox.GetSelectedSwListBoxItemValue(Me.cbxShippingState)

        Me.cbxShippingState.Items.Clear()
        ' US lists only states, CA lists only provinces, and any other value, including no
        ' selection, lists both.
        Select Case Aldenor.Windows.Forms.SwComboBox.GetSelectedSwListBoxItemValue(Me.cbxShippingCountry)
            Case "US"
                Me.cbxShippingState.Items.AddRange(Me.GetUsStatesList().ToArray)
            Case "CA"
                Me.cbxShippingState.Items.AddRange(Me.GetCaProvincesList().ToArray)
            Case Else
                Me.cbxShippingState.Items.AddRange(Me.GetUsStatesList().ToArray)
                Me.cbxShippingState.Items.AddRange(Me.GetCaProvincesList().ToArray)
        End Select

        ' The earlier pick is reselected by value; a code missing from the new list, such as ON
        ' after switching to US, has no item to match.
        Aldenor.Windows.Forms.SwComboBox.SelectSwListBoxItemTextValue(Me.cbxShippingState, currentState)
    End Sub

    ''' <summary>
    ''' Ordered by code rather than by name, which is why Alaska precedes Alabama; DC and
    ''' territories such as Guam are included.
    ''' </summary>
    Private Function GetUsStatesList() As List(Of Aldenor.Windows.Forms.SwListBoxItem)
        Dim stateList As New List(Of Aldenor.Windows.Forms.SwListBoxItem)

        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Alaska", "AK"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Alabama", "AL"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Arkansas", "AR"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("American Samoa", "AS"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Arizona", "AZ"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("California", "CA"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Colorado", "CO"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Connecticut", "CT"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("District of Columbia", "DC"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Delaware", "DE"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Florida", "FL"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Georgia", "GA"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Guam", "GU"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Hawaii", "HI"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Iowa", "IA"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Idaho", "ID"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Illinois", "IL"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Indiana", "IN"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Kansas", "KS"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Kentucky", "KY"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Louisiana", "LA"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Massachusetts", "MA"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Maryland", "MD"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Maine", "ME"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Michigan", "MI"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Minnesota", "MN"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Missouri", "MO"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Northern Mariana Isl", "MP"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Mississippi", "MS"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Montana", "MT"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("North Carolina", "NC"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("North Dakota", "ND"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Nebraska", "NE"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("New Hampshire", "NH"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("New Jersey", "NJ"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("New Mexico", "NM"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Nevada", "NV"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("New York", "NY"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Ohio", "OH"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Oklahoma", "OK"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Oregon", "OR"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Pennsylvania", "PA"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Rhode Island", "RI"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("South Carolina", "SC"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("South Dakota", "SD"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Tennessee", "TN"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Texas", "TX"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Utah", "UT"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Virginia", "VA"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Virgin Islands", "VI"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Vermont", "VT"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Washington", "WA"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Wisconsin", "WI"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("West Virginia", "WV"))
        stateList.Add(New Aldenor.Windows.Forms.SwListBoxItem("Wyoming", "WY"))

        Return stateList

    End Function

    ''' <summary>
    ''' None of these codes repeats a US code, so a value picked from the combined list matches only
    ''' one entry; ZZ stands for outside the provinces.
    ''' </summary>
    Private Function GetCaProvincesList() As List(Of Aldenor.Windows.Forms.SwListBoxItem)
        Dim provinces As New List(Of Aldenor.Windows.Forms.SwListBoxItem)
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Alberta", "AB"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("British Columbia", "BC"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Manitoba", "MB"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("New Brunswick", "NB"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Newfoundland", "NF"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Nova Scotia", "NS"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Northwest Territory", "NT"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Ontario", "ON"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Prince Edward Island", "PE"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Quebec", "QC"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Saskatchewan", "SK"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Yukon", "YT"))
        provinces.Add(New Aldenor.Windows.Forms.SwListBoxItem("Outside Province/Can", "ZZ"))

        Return provinces

    End Function

    ''' <summary>
    ''' The code is what gets stored. Hand Carry and Customer Pickup each appear twice, under 7B and
    ''' I1 and under 7A and I2, so only the saved code tells them apart.
    ''' </summary>
    Private Function GetShippingMethodsList() As List(Of Aldenor.Windows.Forms.SwListBoxItem)
        Dim shippingMethods As New List(Of Aldenor.Windows.Forms.SwListBoxItem)
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS Ground to Canada", "1A"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS Air to Canada", "1B"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Puro Ground", "1C"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Puro Air", "1D"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Puro Ground 9AM", "1E"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Puro Ground 10:30AM", "1F"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Puro Air 9:00 AM", "1G"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Puro Air 10:30AM", "1H"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS Canada Ground", "2A"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS Canada Air Saver", "2B"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS Canada Air 8AM", "2C"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS Canada Air 10:30", "2D"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS Canada 2nd Day", "2E"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Dicom Ground", "3A"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("DHL Canada Air 9AM", "3B"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("DHL Canada Ground", "3C"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("DHL Canada Air", "3D"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Sameday Ground", "4A"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Sameday Air", "4B"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Cardinal Ground", "4F"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Straitline LTL", "5A"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Roadway LTL", "5C"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Customer Pickup", "7A"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Hand Carry", "7B"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Misc. Courier", "7C"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Misc. Freight", "7D"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Standard", "A1"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Consignm.  IC", "A2"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Stocktransfer  Air", "A3"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS Ground", "B1"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS Next Day Air", "B2"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS NextDay Early AM", "B3"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS NextDay AirSaver", "B4"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS 2nd Day Air", "B5"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS 2nd Day Air AM", "B6"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("UPS 3 Day Select", "B7"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx Freight East", "B8"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx Ground", "C0"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx First Overnigh", "C1"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx Priorty Ovnite", "C2"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx Standrd Ovnite", "C3"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx 2Day", "C4"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx Express Saver", "C5"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx 1Day Freight", "C6"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx 2Day Freight", "C7"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx 3Day Freight", "C8"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("FedEx Freight West", "C9"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Airborne Express", "D1"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Airborne Next PM", "D2"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Airborne 2nd Day", "D3"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Airborne Ground", "D4"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Old Dominion", "D5"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Emery Next Day AM", "E1"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Emery Next Day PM", "E2"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Emery 2nd Day", "E3"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Non-Rated LTL", "F1"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Overnite Transport", "F2"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Roadtex", "F3"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("YRC", "F4"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Pace", "F5"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Conway CCX", "F6"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("R&L Carriers", "F7"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Westland", "F8"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Yellow Freight", "F9"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Hand Carry", "I1"))
        shippingMethods.Add(New Aldenor.Windows.Forms.SwListBoxItem("Customer Pickup", "I2"))

        Return shippingMethods

    End Function

    ''' <summary>
    ''' Runs on LostFocus despite its name. An empty zip is allowed; an invalid one is cleared and
    ''' focus is put back in the box, so btnOK_Click never saves a value that failed ValidateZip.
    ''' </summary>
    Private Sub txtShippingZip_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtShippingZip.LostFocus
        If Me.txtShippingZip.Text = String.Empty Then Exit Sub

        If Not Aldenor.Types.SwString.ValidateZip(Me.txtShippingZip.Text) Then
            MsgBox("Zip/Postal code is invalid.")
            Me.txtShippingZip.Text = String.Empty
            Me.txtShippingZip.Focus()
        End If

    End Sub

    Private Sub cbxShippingState_GiveFeedback(sender As System.Object, e As System.EventArgs) Handles cbxShippingState.GotFocus
        ' From the first focus on, the combo accepts only picks from its list, and nothing in this
        ' form sets the style back; the three handlers below apply the same rule to their combos.
        Me.cbxShippingState.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Private Sub cbxShippingCountry_GotFocus(sender As System.Object, e As System.EventArgs) Handles cbxShippingCountry.GotFocus
        Me.cbxShippingCountry.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Private Sub cbxShippingMethod_GotFocus(sender As System.Object, e As System.EventArgs) Handles cbxShippingMethod.GotFocus
        Me.cbxShippingMethod.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Private Sub cbxShippingPayment_GotFocus(sender As System.Object, e As System.EventArgs) Handles cbxShippingPayment.GotFocus
        Me.cbxShippingPayment.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub
End Class
