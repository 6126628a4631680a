Imports Aldenor.IO
Imports Aldenor.Net
Imports Aldenor.Types
Imports Aldenor.Windows.Forms

Public Class frmDownloadLatestVersion

    Private mvarLatestVersion As String
    Private mvarFileInfo As SwFileInfo

#Region "Properties"

    Public Property LatestVersionNumber As String
        Get
            Return mvarLatestVersion
        End Get
        Set(value As String)
            mvarLatestVersion = value
        End Set
    End Property

    Public Property FileInfo As SwFileInfo
        Get
            Return mvarFileInfo
        End Get
        Set(value As SwFileInfo)
            mvarFileInfo = value
        End Set
    End Property

    Public ReadOnly Property HttpFolderPath As String
        Get
            Return SwFile.AppSetting("DalvirixServerUrl", "") + "/" + SwFile.AppSetting("DalvirixDownloadsFolder", "") + "/"
        End Get
    End Property

    Public ReadOnly Property HttpFilePath As String
        Get
            If FileInfo Is Nothing Then Return String.Empty
            Return HttpFolderPath + FileInfo.FileName
        End Get
    End Property

#End Region

#Region "Check Latest Version"

    Public Function CheckForUpdates() As Boolean

        ' Set icon
        pbIcon.Image = Image.FromFile((DalvirixGlobals.Current.ApplicationPath(True) + "Resources\dalvirixIcon.png").Replace("\", "/"))

        ' Get latest website version
        Dim latestVersion As String = String.Empty
        FileInfo = CheckForUpdatedFileVersion()

        ' If no new latest version then abort
        If FileInfo Is Nothing Then Return False
        If latestVersion <> String.Empty Then Return False

        ' Set labels on form
        lblCurrentVersion.Text = "3.10.256"
        lblLatestVersion.Text = LatestVersionNumber

        Return FileInfo IsNot Nothing
    End Function

    Private Function CheckForUpdatedFileVersion() As SwFileInfo

        Dim errorMessage As String = String.Empty

        ' Get folder contents
        Dim folderContents As String = SwNet.DownloadFileAsString(HttpFolderPath + "ListVersions.aspx", errorMessage, Nothing, DalvirixGlobals.Current.GetProxy(), Integer.MinValue)

        ' Parse folder contents
        Dim filesList As New List(Of IO.SwFileInfo)
        Dim downloadList As String() = folderContents.Split(New String() {"<br/>"}, StringSplitOptions.RemoveEmptyEntries)
        For Each textLine As String In downloadList
            Dim dataItems As String() = textLine.Split(CChar(","))
            If dataItems.Length > 2 Then
                Dim newFileInfo = New IO.SwFileInfo With _
                    {.FileName = SwFile.FileSpecFileName(dataItems(0)), .FileSize = SwInteger.Parse(dataItems(1), 0, ""), .LastModifiedDate = SwDate.Parse(dataItems(2), False)}
                filesList.Add(newFileInfo)
            End If
        Next

        Dim latestFileInfo As SwFileInfo = Nothing

        Dim currentAppVersionNumber As String = "3.10.256"
        Dim stFilePrefix = "Dalvirix SelectPro " + DalvirixGlobals.Current.Region.ToString

        ' For each file on the server
        For Each fileItem As SwFileInfo In filesList
            ' If file begins with Dalvirix SelectPro
            If Not fileItem.FileName.StartsWith(stFilePrefix) Then Continue For
            ' Get file version number
            Dim versionNumber As String = SwFile.FileSpecVersionNumber(fileItem.FileName, " v")
            ' Is file version newer than current app version
            If Not SwString.StrVersionNumberBIsLaterThanA(currentAppVersionNumber, versionNumber) Then Continue For
            ' Has later file version been found?
            If (latestFileInfo IsNot Nothing) Then
                ' Is this version later than latest version on website
                If Not SwString.StrVersionNumberBIsLaterThanA(LatestVersionNumber, versionNumber) Then Continue For
            End If
            ' Set latest file details
            latestFileInfo = fileItem
            LatestVersionNumber = versionNumber
        Next

        Return latestFileInfo

    End Function

#End Region

#Region "Download"

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        ' Show new version updater process
        Dim appName As String = DalvirixGlobals.Current.ApplicationPath(True) + "UpdateApp\Dalvirix SelectPro Updater.exe"
        Dim args As String = """" + HttpFilePath + """ " + CStr(FileInfo.FileSize) + " """ + IO.SwFile.ApplicationPath(2) + """ """ + DalvirixGlobals.Current.ProxyHost + """ " + CStr(DalvirixGlobals.Current.ProxyPort)
        Try
            ' Launch in new process
            Dim proc1 As New ProcessStartInfo With {.FileName = appName, .Arguments = args}

            ' Run with administrator credentials if windows 7 or later and MSI install
            Dim sysInfo As OperatingSystem = Environment.OSVersion
            Dim winVer As New Version(6, 0)

            If DalvirixGlobals.Current.InstallType = DalvirixGlobals.AppInstallType.Msi AndAlso sysInfo.Version.CompareTo(winVer) >= 0 Then proc1.Verb = "runas"

            Process.Start(proc1)
        Catch ex As Exception
            SwMessageBox.ShowError(ex.Message)
            Return
        End Try

        ' Set dialog result
        DialogResult = DialogResult.OK

        ' Save startup registry entry
        DalvirixGlobals.Current.IniFile.WriteEntry("Download", "NewVersionDownloaded", "true")

        ' Close current app
        Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

#End Region

#Region "Update Updater"

    Public Sub UpdateUpdater()
        ' Has new product been downloaded
        Dim newVersionDownloaded As Boolean = DalvirixGlobals.Current.IniFile.ReadBoolean("Download", "NewVersionDownloaded", False)
        If Not newVersionDownloaded Then Return
        ' Get location of updated version of updater
        Dim newUpdaterDir As String = DalvirixGlobals.Current.ApplicationPath(True) + "UpdateApp\Unzipped\Dalvirix SelectPro\UpdateApp"
        Dim newUpdaterFound As Boolean = SwDirectory.DirectoryExists(newUpdaterDir)
        ' Delete current updater exe file, only when a new one is there to replace it
        For Each fileSpec As String In SwDirectory.DirectoryGetFilesAsList(DalvirixGlobals.Current.ApplicationPath(True) + "UpdateApp", "*.exe", "")
            Dim fileName As String = SwFile.FileSpecFileName(fileSpec).ToLower
            If fileName.Contains("updater") AndAlso newUpdaterFound Then
                SwFile.FileDelete(fileSpec, False, "")
                Dim configPath As String = fileSpec + ".config"
                ' Delete updater config file if it exists
                If SwFile.FileExists(configPath) Then SwFile.FileDelete(configPath, False, "")
                ' Delete current updater dll files
                For Each DllPath As String In SwDirectory.DirectoryGetFilesAsList(DalvirixGlobals.Current.ApplicationPath(True) + "UpdateApp", "*.dll", "")
                    Dim assemblyName As String = SwFile.FileSpecFileName(DllPath)
                    SwFile.FileDelete(DllPath, False, "")
                Next
            End If
        Next
        ' Copy updater files
        If newUpdaterFound Then
            SwDirectory.DirectoryCopy(newUpdaterDir, DalvirixGlobals.Current.ApplicationPath(True) + "UpdateApp", False, "", Nothing)
        End If
        DalvirixGlobals.Current.IniFile.WriteEntry("Download", "NewVersionDownloaded", "false")
    End Sub

#End Region

End Class
