Public NotInheritable Class splashDalvirixV2

    Private Sub splashDalvirix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Version.Text = "Version: " & Types.SwString.StrLeftBeforeLastString(DalvirixGlobals.Current.VersionNumber, ".")
        ' The year comes from the local clock at load time, not from a fixed value.
        Copyright.Text = "Copyright © " & DateTime.Now.Year & " Northwind Valves Inc., Northwind Holdings AG"
    End Sub

End Class
