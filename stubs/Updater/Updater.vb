' Stand-in for the updater program "UpdateApp\Dalvirix SelectPro Updater.exe" that the update prompt starts
' (src/frmDownloadLatestVersion.vb btnDownload_Click) before the program closes. Its arguments, as the prompt passes
' them: the zip's URL, its size (not used here), the program folder, the proxy host ("" = none) and port.
' It downloads the zip, unpacks it into <program folder>UpdateApp\Unzipped (a folder "Dalvirix SelectPro" holding the
' new program files), copies those over the program folder but for their UpdateApp folder (the restarted program's
' frmDownloadLatestVersion.UpdateUpdater takes that one), and starts the program again; an error is shown first.
Public Module Updater

    Private Const PROGRAM_FILE_NAME As String = "AldenorDalvirix.exe"

    Public Sub Main(args As String())
        Dim strProgramFolder As String = args(2)
        Try
            Dim strZip As String = Path.GetTempFileName()
            Using wc As New WebClient
                If args(3) <> "" Then wc.Proxy = New WebProxy(args(3), CInt(args(4)))
                wc.DownloadFile(args(0), strZip)
            End Using
            Dim strUnzipped As String = Path.Combine(strProgramFolder, "UpdateApp", "Unzipped")
            If Directory.Exists(strUnzipped) Then Directory.Delete(strUnzipped, True)
            ZipFile.ExtractToDirectory(strZip, strUnzipped)
            File.Delete(strZip)
            CopyFolder(Path.Combine(strUnzipped, "Dalvirix SelectPro"), strProgramFolder, "UpdateApp")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Dalvirix SelectPro Updater", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Process.Start(Path.Combine(strProgramFolder, PROGRAM_FILE_NAME))
    End Sub

    Private Sub CopyFolder(strFrom As String, strTo As String, Optional strSkipFolder As String = "")
        Directory.CreateDirectory(strTo)
        For Each strFile As String In Directory.GetFiles(strFrom)
            Dim strTarget As String = Path.Combine(strTo, Path.GetFileName(strFile))
            ' A new file rather than a rewrite of the one the closing program may still have open (Mono copies in place)
            File.Delete(strTarget)
            File.Copy(strFile, strTarget)
        Next
        For Each strDir As String In Directory.GetDirectories(strFrom)
            If Path.GetFileName(strDir) = strSkipFolder Then Continue For
            CopyFolder(strDir, Path.Combine(strTo, Path.GetFileName(strDir)))
        Next
    End Sub

End Module
