' Offers to download server PDF files into a local folder and reports how many files and how much
' space that needs. Initialize fetches the server list, decides whether to check at all and builds
' the download list. It returns True only when the form has something to offer. Changing the
' folder rebuilds the list and both messages. The download loop shares the Downloading and Abort
' flags with the Cancel button, and both exit paths save the "do not ask again" checkbox to the
' ini file.
Imports System.IO
Imports Aldenor.IO
Imports Aldenor.Windows.Forms
Imports Aldenor.Types

Public Class frmPdfDownload

    ''' <summary>
    ''' Key in the "PDF Downloads" ini section. A stored True skips the check when Initialize is
    ''' called without boolUserInitiated.
    ''' </summary>
    Public Const IniFileCheckAfterEntry = "CheckAfterDate"

    Public PdfFilesToDownload As PdfFileList
    ''' <summary>
    ''' True only while the download loop runs. btnCancel_Click reads it to choose between hiding
    ''' the form and requesting an abort.
    ''' </summary>
    Public Downloading As Boolean
    ''' <summary>
    ''' Set by Cancel during a download and polled at the top of each loop pass, so the current file
    ''' still finishes.
    ''' </summary>
    Public Abort As Boolean

    ''' <summary>
    ''' strError is passed by reference to GetServerFileList. An empty server list, no files to
    ''' download, or a stored True ini flag without boolUserInitiated all return False.
    ''' </summary>
    Public Function Initialize(ByRef strError As String, Optional boolUserInitiated As Boolean = False) As Boolean
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        fnbPdfPath.LabelText = DalvirixTextTranslations.GetText("lblPdfFileFolder", "")
        fnbPdfPath.OpenDialogTitle = DalvirixTextTranslations.GetText("lblSelectAFolder", "")
        fnbPdfPath.BrowseButtonText = DalvirixTextTranslations.GetText("btnBrowseFolder", "") & "..."

        fnbPdfPath.FolderName = SwFile.FileSpecWithoutTrailingSlash(DalvirixGlobals.Current.PdfFilesFolder)

        DalvirixGlobals.Current.PdfFileList = PdfFileList.GetServerFileList(strError)

        ' In developer mode the server file names are written one per line to a CSV file in the
        ' app data folder.
        If DalvirixGlobals.Current.DeveloperMode Then
            Dim sbFiles As New Text.StringBuilder
            For Each PdfFile As PdfFileListEntry In DalvirixGlobals.Current.PdfFileList
                sbFiles.AppendLine(PdfFile.PdfFileName)
            Next
            SwFile.FileWriteAll(DalvirixGlobals.Current.AppDataPath(True) & "PDF Files.csv", sbFiles.ToString)
        End If

        Dim boolCheckForNewFiles As Boolean = False
        ' A user-initiated call, or a missing entry, always checks. Otherwise checking happens
        ' only when the stored value is False.
        If Not boolUserInitiated AndAlso DalvirixGlobals.Current.IniFile.EntryExists("PDF Downloads", IniFileCheckAfterEntry) Then
            If Not DalvirixGlobals.Current.IniFile.ReadBoolean("PDF Downloads", IniFileCheckAfterEntry, False) Then
                boolCheckForNewFiles = True
            Else
                boolCheckForNewFiles = False
            End If
        Else
            boolCheckForNewFiles = True
        End If

        If Not boolCheckForNewFiles Then
            Return False
        End If

        If DalvirixGlobals.Current.PdfFileList.Count = 0 Then
            Return False
        Else
            PdfFilesToDownload = DalvirixGlobals.Current.PdfFileList.FilesToDownload()
            If PdfFilesToDownload.Count = 0 Then
                Return False
            Else
                UpdateDownloadMessage()
                UpdateAvailableSpaceMessage()
                ' When the user opened the form, the skip button is hidden and Cancel is usable.
                ' On an automatic prompt, Cancel starts disabled.
                btnOpenWithOutDownload.Visible = Not boolUserInitiated
                btnCancel.Enabled = boolUserInitiated
                Return True
            End If
        End If

    End Function

    Private Function UpdateDownloadMessage() As Boolean
        Dim strMessage As String = DalvirixTextTranslations.GetText("lblPdfDownloadMessage", "") & DalvirixTextTranslations.GetText("lblPdfDownloadMessage2", "")
        strMessage = strMessage.Replace("%1", PdfFilesToDownload.Count.ToString)
        ' Bytes are rounded up to whole binary megabytes, so 5,500,000 bytes / 1,048,576 = 5.25,
        ' which shows as "6 MB".
        strMessage = strMessage.Replace("%2", Math.Ceiling(PdfFilesToDownload.TotalFileSize() / (1024 * 1024)).ToString & " MB")
        lblPdfDownloadMessage.Text = strMessage
    End Function

    Private Sub UpdateAvailableSpaceMessage()
        ' Shows the free space on the drive that holds the chosen PDF folder.
        Dim driveSelected As DriveInfo = My.Computer.FileSystem.GetDriveInfo(SwFile.FileSpecDrive(DalvirixGlobals.Current.PdfFilesFolder))
        lblAvailableSpace.Text = DalvirixTextTranslations.GetText("lblAvailableSpace", "") & ": " & FormatNumber(driveSelected.AvailableFreeSpace / (1024 * 1024), 0) & " MB"
    End Sub

    Private Sub fnbPdfPath_FolderNameChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fnbPdfPath.FolderNameChanged
        DalvirixGlobals.Current.PdfFilesFolder = fnbPdfPath.FolderName
        ' Local file dates are refreshed for the new folder before the download list is rebuilt
        ' from them.
        DalvirixGlobals.Current.PdfFileList.UpdateLocalFileDates()
        PdfFilesToDownload = DalvirixGlobals.Current.PdfFileList.FilesToDownload()

        UpdateDownloadMessage()
        UpdateAvailableSpaceMessage()

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        If Not Downloading Then
            Me.Hide()
        Else
            Abort = True
            btnCancel.Enabled = False
        End If
    End Sub

    Private Sub btnDownloadAndInstall_Click(sender As Object, e As EventArgs) Handles btnDownloadAndInstall.Click

        Dim strError As String = String.Empty
        Abort = False
        Downloading = True

        btnDownloadAndInstall.Enabled = False
        btnOpenWithOutDownload.Enabled = False
        btnCancel.Enabled = True

        ProgressBar1.Value = 0
        ProgressBar1.Maximum = PdfFilesToDownload.Count
        lblStatus.Text = "Starting Download..."
        lblStatus.Visible = True
        ' The loop runs on the UI thread. DoEvents lets labels repaint and lets a Cancel click set
        ' Abort between files.
        Application.DoEvents()

        Dim strPdfFolder As String = SwFile.FileSpecWithTrailingSlash(DalvirixGlobals.Current.PdfFilesFolder)
        SwDirectory.DirectoryEnsureExists(strPdfFolder)

        Dim sw As Stopwatch = Stopwatch.StartNew
        Dim intTotalBytes As Int64 = 0

        For Each pdfFile As PdfFileListEntry In PdfFilesToDownload
            ProgressBar1.Value += 1
            lblStatus.Text = "Downloading " & pdfFile.PdfFileName & "..."
            Application.DoEvents()

            If Abort Then
                GoTo exit_Sub
            End If

            strError = pdfFile.DownloadBinaryFile()
            intTotalBytes += pdfFile.PdfFileSize
            If strError <> String.Empty Then
                MessageBox.Show(DalvirixTextTranslations.GetText("lblDownloadError", "") & strError, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                DialogResult = DialogResult.Abort
                GoTo exit_Sub
            End If
        Next

        sw.Stop()

        If DalvirixGlobals.Current.IniFile.ReadBoolean("PDF Downloads", "ShowDownloadTime", False) Then
            ' Speed is in decimal megabytes: 20,000,000 bytes in 4 seconds gives 20,000,000 /
            ' (1,000,000 × 4) = 5.
            SwMessageBox.ShowMessage("Total Download time: " & Math.Round(sw.Elapsed.TotalSeconds, 2) & " seconds" & vbNewLine & vbNewLine & "Totoal Download size: " & intTotalBytes & " bytes" & vbNewLine & vbNewLine & "Download Speed: " & Math.Round(intTotalBytes / (1000000 * sw.Elapsed.TotalSeconds), 3) & " megabytes/second")
        End If

        MessageBox.Show(SwString.StrPlural("File", PdfFilesToDownload.Count, "s", False) & " Downloaded Successfully.", DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

exit_Sub:
        ' Cancel has already set Cancel and a failed download has set Abort, so only a full run
        ' becomes OK.
        If DialogResult = DialogResult.None Then DialogResult = DialogResult.OK
        Me.Hide()

        ' The checkbox is saved on every exit from a download: success, cancel or error.
        DalvirixGlobals.Current.IniFile.WriteEntry("PDF Downloads", IniFileCheckAfterEntry, chkPdfDoNotAskAgain.Checked.ToString)

        btnDownloadAndInstall.Enabled = True
        btnOpenWithOutDownload.Enabled = True
        Downloading = False

    End Sub

    Private Sub btnOpenWithOutDownload_Click(sender As Object, e As EventArgs) Handles btnOpenWithOutDownload.Click
        DalvirixGlobals.Current.IniFile.WriteEntry("PDF Downloads", IniFileCheckAfterEntry, chkPdfDoNotAskAgain.Checked.ToString)
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()

    End Sub
End Class
