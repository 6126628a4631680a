' Options dialog for proxy settings: Initialize fills the controls from DalvirixGlobals.Current,
' the checkbox toggles the settings group, OK writes the values back and closes, and Cancel closes
' without writing.
Imports Aldenor.Types
Imports Aldenor.Windows.Forms

Public Class frmOptions

    Public Sub Initialize()
        
        Me.Icon = DalvirixGlobals.GetIcon(Me)
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
        
        ' The group starts disabled, and setting Checked below raises CheckedChanged only if the
        ' value actually changes, which re-enables the group when the stored flag is true.
        Me.grpProxySettings.Enabled = False
        Dim proxyPortWrapper As New SwTextboxWrapper(Me.txtProxyPort, SwTextboxWrapper.SwTextboxValidationType.SwTextboxValidationType_Int, -1)
        
        Me.chkEnableProxy.Checked = DalvirixGlobals.Current.ProxyEnabled
        ' Host and port are shown even when the proxy is disabled, so Save keeps them.
        Me.txtProxyHost.Text = SwString.StrEnsurePrefix(DalvirixGlobals.Current.ProxyHost, "http://")
        Me.txtProxyPort.Text = DalvirixGlobals.Current.ProxyPort.ToString
        
    End Sub

    Private Sub chkEnableProxy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableProxy.CheckedChanged
        Me.grpProxySettings.Enabled = Me.chkEnableProxy.Checked
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        DalvirixGlobals.Current.ProxyEnabled = Me.chkEnableProxy.Checked
        DalvirixGlobals.Current.ProxyHost = SwString.StrRightAfterString(Me.txtProxyHost.Text, "://", Me.txtProxyHost.Text)
        ' An empty port box leaves the stored port unchanged instead of failing in CInt.
        If Me.txtProxyPort.Text <> "" Then
            DalvirixGlobals.Current.ProxyPort = CInt(Me.txtProxyPort.Text)
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
