'*************************************************************************************************
' Customer Information Form
'*************************************************************************************************
Imports Aldenor.IO
Imports Aldenor.Types
Imports Aldenor.Windows.Forms

Public Class frmCustomerInformation

#Region "Members"

    Public CurrentProject As DalvirixProject  'Project containing Customer Information to edit.  This will be Nothing if user is just editing defaults for application

    Private DalvirixPartnerProfilePath As String = String.Empty

    Private listPartnerFiles As New List(Of String)
    Private listPartnerTextBoxes As New List(Of TextBox)

#End Region

#Region "Methods"

    Public Function UseProjectFields() As Boolean

        'Use data from the local project if form is being used to edit that project.
        'If form is not being used to edit a project then use data from global ini file
        Return CurrentProject IsNot Nothing AndAlso chkOverride.Checked

    End Function

    Public Sub Initialize()

        'Initialize for general editing, not specific to a project

        Me.Icon = DalvirixGlobals.GetIcon(Me)

        'Move groups up to where checkbox is
        Dim iOffset As Integer = grpCustomerInformation.Location.Y - chkOverride.Location.Y

        ' With the designer layout the offset is 35 - 12 = 23 pixels.
        For Each ctl As Control In New Control() {grpCustomerInformation, grpDalvirixPartner}
            ctl.Location = New Point(ctl.Location.X, ctl.Location.Y - iOffset)
        Next

        'Hide checkbox
        chkOverride.Visible = False
        ' Unchecked so UseProjectFields stays false here.
        chkOverride.Checked = False

        LoadCustomerFields()
        LoadDalvirixPartners()

    End Sub

    Public Sub InitializeForProject(belProject As DalvirixProject)

        'Initialize for editing in context of a specific project
        'Set Current Project and assign "Override" value
        CurrentProject = belProject
        chkOverride.Checked = belProject.OverrideCustomerInformationFields

        EnableGroups()
        LoadCustomerFields()

    End Sub

    Private Sub LoadCustomerFields()

        'Load text translations for the form
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        'Loop through customer information fields defined on the form and load text
        For Each ctl As Control In SwForm.GetAllControls(Me)
            Dim ct As Type = ctl.GetType
            ' The type must match exactly, so every plain TextBox on the form, in either group,
            ' counts as a field. TextBox subclasses are skipped.
            If ct Is GetType(TextBox) Then
                Dim txt As TextBox = CType(ctl, TextBox)
                ' Mid is 1-based, so the field key is the control name minus its three-letter
                ' prefix, e.g. "txtCustomerCity" gives "CustomerCity". Renaming a TextBox changes
                ' the key it reads and writes.
                Dim stName As String = Mid(txt.Name, 4)
                If UseProjectFields() Then
                    txt.Text = DalvirixGlobals.Current.Project.GetCustomerInformationField(stName, False)
                Else
                    txt.Text = DalvirixGlobals.Current.CustomerInformationField(stName)
                End If
            End If
        Next

        'Update list with Dalvirix Partner text boxes (used for saving)
        For Each ctl As Control In grpDalvirixPartner.Controls
            If ctl.GetType Is GetType(TextBox) Then
                ' Only direct children of the partner group are collected, so cbxPartner is never
                ' written from a profile.
                listPartnerTextBoxes.Add(CType(ctl, TextBox))
            End If
        Next

    End Sub

    Private Sub LoadDalvirixPartners()

        'Load combobox with Partner Profiles stored in files.
        DalvirixPartnerProfilePath = DalvirixGlobals.Current.AppDataPath(True) & "Partner Profiles\"

        'Ensure folder exists
        Dim s As String = SwDirectory.DirectoryEnsureExists(DalvirixPartnerProfilePath)

        ' A non-empty result is an error message. Stop before listing files.
        If s <> String.Empty Then
            SwMessageBox.ShowMessage(s)
            Exit Sub
        End If

        'Get all files from the partner profile folder
        Dim stError As String = ""
        Dim listFilePaths As List(Of String) = SwDirectory.DirectoryGetFilesAsList(DalvirixPartnerProfilePath, "", stError)

        'Add to combo box (as profile name.  Different from file name)
        cbxPartner.Items.Add(String.Empty)

        For Each Path As String In listFilePaths
            Dim strProfileName As String = System.IO.Path.GetFileNameWithoutExtension(Path)
            cbxPartner.Items.Add(strProfileName)
            listPartnerFiles.Add(strProfileName)
        Next

        'Sort items
        cbxPartner.Sorted = True

        'Select item if present
        Dim strSelected As String = DalvirixGlobals.Current.DalvirixPartnerProfile

        If strSelected <> String.Empty Then

            For Each stProfileName As String In cbxPartner.Items

                ' Trimmed, case-insensitive match, so the stored name may differ in case from the
                ' file name.
                If stProfileName.Trim.ToLower = strSelected.Trim.ToLower Then
                    'Match
                    cbxPartner.SelectedItem = stProfileName

                    'Load into controls
                    LoadDalvirixPartnerProfile(stProfileName)
                    Exit For
                End If

            Next
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Hidden rather than closed, so the form instance stays alive. The result ends the dialog under Mono too.
        Me.DialogResult = DialogResult.Cancel
        Hide()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        'Save field readings
        Dim belIniFile As IO.SwIniFile = DalvirixGlobals.Current.IniFile

        ' A project without override writes no fields. Only the override flag and partner name are
        ' saved.
        If UseProjectFields() OrElse Me.CurrentProject Is Nothing Then
            For Each ctl As Control In SwForm.GetAllControls(Me)
                Dim ct As Type = ctl.GetType
                If ct Is GetType(TextBox) Then
                    Dim txt As TextBox = CType(ctl, TextBox)
                    Dim stName As String = Mid(txt.Name, 4)
                    If UseProjectFields() Then
                        DalvirixGlobals.Current.Project.SetCustomerInformationField(stName, txt.Text)
                    Else
                        DalvirixGlobals.Current.CustomerInformationField(stName) = txt.Text
                    End If
                End If
            Next
        End If

        'Record status of "Override"
        If CurrentProject IsNot Nothing Then
            CurrentProject.OverrideCustomerInformationFields = chkOverride.Checked
        End If

        'Save selected partner profile name
        DalvirixGlobals.Current.DalvirixPartnerProfile = cbxPartner.Text

        'Done!
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub EnableGroups()
        ' Fields are editable for application defaults, or for a project when override is on.
        Dim blEnabled As Boolean = chkOverride.Checked OrElse Me.CurrentProject Is Nothing
        grpCustomerInformation.Enabled = blEnabled
        grpDalvirixPartner.Enabled = blEnabled
    End Sub

    Private Sub chkOverride_CheckedChanged(sender As Object, e As EventArgs) Handles chkOverride.CheckedChanged
        EnableGroups()
    End Sub

    Public Function GetCustomerInformationFieldNames() As List(Of String)
        Dim stList As New List(Of String)

        'Return names of all customer information fields
        For Each ctl As Control In SwForm.GetAllControls(Me)
            Dim ct As Type = ctl.GetType
            If ct Is GetType(TextBox) Then
                Dim txt As TextBox = CType(ctl, TextBox)
                Dim stName As String = Mid(txt.Name, 4)
                stList.Add(stName)
            End If
        Next

        Return stList
    End Function

    Private Sub cbxPartner_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxPartner.SelectedIndexChanged

        ' Only names found as files load a profile. Contains is case-sensitive, so typed text must
        ' match exactly.
        If listPartnerFiles.Contains(cbxPartner.Text) Then
            LoadDalvirixPartnerProfile(cbxPartner.Text)
        End If

    End Sub

    Private Sub LoadDalvirixPartnerProfile(strProfileName As String)

        'Read values from ini file
        Dim stFileName As String = DalvirixPartnerProfilePath & strProfileName & ".ini"

        ' Path is folder plus name plus ".ini", e.g. profile "North" reads "Partner
        ' Profiles\North.ini".
        Dim iniFile As New SwIniFile(stFileName)

        For Each txt As TextBox In listPartnerTextBoxes
            ' The profile key also comes from the control name, so profile files and controls must
            ' keep matching names.
            Dim stKey As String = SwString.StrChopLeft(txt.Name, 3)
            ' A missing key gives an empty box.
            txt.Text = iniFile.ReadEntry("DalvirixPartnerProfileData", stKey, "", False)
        Next

    End Sub

#End Region

End Class
