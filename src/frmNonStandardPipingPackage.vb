''' <summary>
''' Information dialog whose OK button only closes it and whose link opens the standard piping
''' packages PDF in the application's Help resources folder.
''' </summary>
Public Class frmNonStandardPipingPackage

  Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
    Me.Close()
  End Sub

  Private Sub lnkStandartParts_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkStandardParts.LinkClicked
    Aldenor.IO.SwFile.FileLaunch(Aldenor.Dalvirix.DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Help\PP Standard Packages.pdf", "")
  End Sub

End Class
