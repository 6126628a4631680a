Public Class frmAbout

    Public Sub Initialize()
        Me.Icon = GetIcon(Me)
        Text = GetText("frmAbout")
        pbLogo.Image = Image.FromFile((System.IO.Path.Combine(Current.ApplicationPath(True), "Resources", "HelpMenuLogo.png")).Replace("\", "/"))
        lblVersion.Text = GetText("lblVersion") & ": 3.10.256"
        lblCopyRight.Text = GetText("lblCopyRight") & " © " & DateTime.Now.Year & " Dalvirix Aircontrols Inc.," & vbNewLine & "Dalvirix Automation AG, Dalvirix Actuators Ltd."
        lblDisclaimer.Text = GetText("lblDisclaimer_1") & GetText("lblDisclaimer_2")

    End Sub

End Class
