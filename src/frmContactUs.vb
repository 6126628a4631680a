''' <summary>
''' Points the user to the contact page in the user's language, the page the Help menu's Contact
''' Us item used to open directly.
''' </summary>
Public Class frmContactUs

    ''' <summary>
    ''' The contact page for the current language; other languages get the English page.
    ''' </summary>
    Private ReadOnly Property ContactUrl As String
        Get
            Select Case DalvirixGlobals.Current.Language
                Case DalvirixLanguage.EN
                    Return "http://www.vendor-contact.example/CH/EN/Contact/World/BU_EU.cfm"
                Case DalvirixLanguage.DE
                    Return "http://www.vendor-contact.example/CH/de/Contact/World/BU_EU.cfm"
                Case DalvirixLanguage.FR
                    Return "http://www.vendor-contact.example/ch/fr/contact/world/bu_eu.cfm?"
                Case DalvirixLanguage.IT
                    Return "http://www.vendor-contact.example/ch/it/contact/world/bu_eu.cfm?"
                Case Else
                    Return "http://www.vendor-contact.example/ch/en/contact/world/bu_eu.cfm?"
            End Select
        End Get
    End Property

    Private Sub frmContactUs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
        lnkContactUs.Text = ContactUrl
    End Sub

    Private Sub lnkContactUs_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkContactUs.LinkClicked
        ' Opened with the default browser; a failure comes back as text.
        DalvirixMessageBox.ShowError(Aldenor.IO.SwFile.FileLaunch(ContactUrl, ""))
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
