Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Threading
Imports Aldenor.Dalvirix

''' <summary>
''' The PDF and update server jobs (File > Download PDFs, a datasheet fetched when missing, the schedule's e-mail and media
''' buttons, the update check) against the stand-in server (stubs/PdfServer) started in the test on a free 127.0.0.1 port.
''' </summary>
<Collection("Program")>
Public Class PdfTests

    ''' <summary>
    ''' A new GUID-named folder under the temp path for each run, so runs never share files; all
    ''' folders below sit under it, so the one recursive delete in ResetProgram removes them all.
    ''' </summary>
    Private Shared ReadOnly strRoot As String = Path.Combine(Path.GetTempPath(), "PdfTests-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The server reads strServerPdfs and strServerDownloads, and the program is pointed at
    ''' strLocalPdfs and strMedia in StartServer.
    ''' </summary>
    Private Shared ReadOnly strServerPdfs As String = Path.Combine(strRoot, "server")
    Private Shared ReadOnly strServerDownloads As String = Path.Combine(strRoot, "Downloads")
    Private Shared ReadOnly strLocalPdfs As String = Path.Combine(strRoot, "PDF")
    Private Shared ReadOnly strMedia As String = Path.Combine(strRoot, "Media")
    ''' <summary>
    ''' Set on the first StartServer and then kept for the rest of the run; later tests reuse the
    ''' same server thread, which keeps the same folder paths even after ResetProgram deletes and
    ''' StartServer recreates them.
    ''' </summary>
    Private Shared strServerUrl As String

    ''' <summary>
    ''' Binding port 0 on loopback lets the OS pick an unused port; the listener is stopped again,
    ''' so the returned port has nothing listening, which the tests also use as a server that
    ''' refuses connections.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim intPort As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return intPort
    End Function

    ''' <summary>
    ''' Points the program's appSettings at strUrl. Mono rebuilds AppSettings from the loaded configuration on every read
    ''' and ignores RefreshSection, so the loaded settings are changed in place.
    ''' </summary>
    Private Shared Sub PointProgramAt(strUrl As String)
        ' Both Static and Instance are needed: configSystem is a static field, while Configuration
        ' is an instance property of the object it holds.
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        ' Reads the private configSystem field of ConfigurationManager, looked up by its
        ' assembly-qualified name.
        Dim configSystem As Object = Type.GetType("System.Configuration.ConfigurationManager, System.Configuration, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a").GetField("configSystem", flags).GetValue(Nothing)
        ' cfg is typed Object, so cfg.AppSettings below is resolved at run time by late binding.
        Dim cfg As Object = configSystem.GetType.GetProperty("Configuration", flags).GetValue(configSystem)
        ' Both server URL settings get the same address, and the downloads folder name matches the
        ' /Downloads/ path that StartServer polls.
        For Each strSetting As String In {"DalvirixPdfServerUrl=" & strUrl, "DalvirixServerUrl=" & strUrl, "DalvirixDownloadsFolder=Downloads"}
            ' The split limit of 2 cuts only at the first '=', so a value that itself contains '='
            ' stays whole.
            Dim arrParts As String() = strSetting.Split({"="c}, 2)
            ' Removing the key first leaves only the new value under it.
            cfg.AppSettings.Settings.Remove(arrParts(0))
            cfg.AppSettings.Settings.Add(arrParts(0), arrParts(1))
        Next
    End Sub

    ''' <summary>Empty server and local folders, the stand-in running on them, and the program pointed at it.</summary>
    Private Shared Sub StartServer()
        TestEnvironment.EnsureStarted()
        ' Each test starts with empty server and local folders, whatever an earlier test left in
        ' them.
        For Each strFolder As String In {strServerPdfs, strServerDownloads, strLocalPdfs, strMedia}
            If Directory.Exists(strFolder) Then Directory.Delete(strFolder, True)
            Directory.CreateDirectory(strFolder)
        Next
        ' The server is started once per run, because strServerUrl is Shared.
        If strServerUrl Is Nothing Then
            Dim intPort As Integer = FreePort()
            ' PdfServer.Main takes the port, the PDF folder and the downloads folder; a background
            ' thread does not keep the test process alive.
            Dim thr As New Thread(Sub() PdfServer.Main({intPort.ToString, strServerPdfs, strServerDownloads})) With {.IsBackground = True}
            thr.Start()
            strServerUrl = "http://127.0.0.1:" & intPort
            ' Polls up to 100 times, 50 ms apart (about 5 seconds), until the list page answers; a
            ' WebException means it is not listening yet, and if every try fails the loop ends
            ' quietly and the test's own asserts fail.
            For i As Integer = 1 To 100
                Try
                    Using wc As New WebClient
                        wc.DownloadString(strServerUrl & "/Downloads/ListVersions.aspx")
                    End Using
                    Exit For
                Catch ex As WebException
                    Thread.Sleep(50)
                End Try
            Next
        End If
        ' Repointed on every start, because some tests point the program at a dead port.
        PointProgramAt(strServerUrl)
        DalvirixGlobals.Current.PdfFilesFolder = strLocalPdfs
        ' The media folder is stored with a trailing separator;
        ' MediaButtonZipsTheDatasheetsOfTheScheduleRows expects the viewer to receive it in this
        ' form.
        DalvirixGlobals.Current.MediaFilesFolder = strMedia & Path.DirectorySeparatorChar
        ' Clearing the list makes the program fetch a fresh server list instead of reusing one
        ' left by an earlier test.
        DalvirixGlobals.Current.PdfFileList = Nothing
    End Sub

    ''' <summary>
    ''' Clears the folder globals and list so later tests in the same collection see none of this
    ''' test's setup, then deletes everything under strRoot.
    ''' </summary>
    Private Shared Sub ResetProgram()
        DalvirixGlobals.Current.PdfFilesFolder = String.Empty
        DalvirixGlobals.Current.MediaFilesFolder = String.Empty
        DalvirixGlobals.Current.PdfFileList = Nothing
        Directory.Delete(strRoot, True)
    End Sub

    ''' <summary>
    ''' The default content is "%PDF-1.4 " followed by the name, so a test can tell which copy it
    ''' reads: PutFile(folder, "a.pdf", d) writes "%PDF-1.4 a.pdf". The write time is set because
    ''' the program compares file dates.
    ''' </summary>
    Private Shared Sub PutFile(strFolder As String, strName As String, dtDate As DateTime, Optional strContent As String = Nothing)
        Dim strFile As String = Path.Combine(strFolder, strName)
        File.WriteAllText(strFile, If(strContent, "%PDF-1.4 " & strName))
        File.SetLastWriteTime(strFile, dtDate)
    End Sub

    ''' <summary>Answers the next dialog of type T (a MessageBox when T is Form) inside its own message loop; listShown gets its text.</summary>
    Private Shared Sub WhenDialogShows(Of T As Form)(answer As Action(Of T), Optional listShown As List(Of String) = Nothing)
        ' A Windows Forms timer ticks on the UI thread's message loop, and a modal dialog runs its
        ' own loop, so the tick fires while ShowDialog blocks the test; the caller must arm it
        ' before the click that opens the dialog.
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                ' The open forms are copied with ToList because answering can close a form and
                ' change the collection during the loop.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                    ' For T = Form, a message box is matched by its type name, since it has no
                    ' public form type; any other T is matched by type.
                    Dim boolMatch As Boolean = If(GetType(T) Is GetType(Form), f.GetType.Name = "MessageBoxForm", TypeOf f Is T)
                    ' Forms not yet visible are skipped, so the timer keeps ticking until the
                    ' dialog is really shown.
                    If Not boolMatch OrElse Not f.Visible Then Continue For
                    ' Stopping and disposing before the answer means each call answers one dialog;
                    ' an answer that opens another dialog arms a new call for it.
                    tmr.Stop()
                    tmr.Dispose()
                    ' Mono's message box draws its text itself and keeps it in the field msgbox_text.
                    Dim fiText As Reflection.FieldInfo = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    ' Only the message box has msgbox_text; for other forms the caption is
                    ' recorded.
                    If listShown IsNot Nothing Then listShown.Add(If(fiText Is Nothing, f.Text, CStr(fiText.GetValue(f))))
                    answer(DirectCast(f, T))
                    Exit For
                Next
            End Sub
        tmr.Start()
    End Sub

    Private Shared Function OpenMainFormWithAssembly() As frmValveSizer
        Dim frm As frmValveSizer = Program.CreateMainForm()
        ' True keeps the save prompt from appearing when the test closes or disposes of the form.
        frm.AlreadyPromptUserToSave = True
        frm.Show()
        ' One water row, valve CV2-15-1 with actuator AR24-SR, and the project name "Plant Room",
        ' which the e-mail and media tests expect in their file names.
        Dim drValve As DataRow = frm.WaterAssemblyPartSelector.Valves.GetValveRow("CV2-15-1")
        Dim dvActuators As DataView = ActuatorTable.LoadActuatorTable("CV2-15-1", False, frm.WaterAssemblyPartSelector.Valves)
        ' Takes the first actuator row with that part number; indexing (0) throws if the valve
        ' lists no such actuator.
        Dim drActuator As DataRow = dvActuators.Table.Select("MfgPartNumber = 'AR24-SR'")(0)
        frm.uctDalvirixSchedule.AddValveAssemblyToSchedule(drValve, drActuator, New ValveApplicationParameters(1.2, 0, 300, 200, 20, 0, 2.7, 0, 0, 0, 0), ScheduleTableName.Water)
        frm.ProjectName = "Plant Room"
        Return frm
    End Function

    <Fact>
    Public Sub DownloadPdfsMenuFetchesMissingAndOlderFilesWithTheServerDates()
        StartServer()
        Try
            ' Server: three files. Local: ar_en.pdf older than the server copy, cv2_ar24.pdf with
            ' the same date, cv2_en.pdf missing. So only ar_en.pdf and cv2_en.pdf are due, and the
            ' "current" content proves cv2_ar24.pdf was left alone.
            PutFile(strServerPdfs, "cv2_en.pdf", #3/5/2024 10:20:30 AM#)
            PutFile(strServerPdfs, "ar_en.pdf", #2/10/2024 9:15:45 AM#)
            PutFile(strServerPdfs, "cv2_ar24.pdf", #12/24/2023 8:00:00 AM#)
            PutFile(strLocalPdfs, "ar_en.pdf", #1/1/2024#, "old")
            PutFile(strLocalPdfs, "cv2_ar24.pdf", #12/24/2023 8:00:00 AM#, "current")

            Using frm As frmValveSizer = Program.CreateMainForm()
                frm.AlreadyPromptUserToSave = True
                frm.Show()
                Dim listShown As New List(Of String)
                WhenDialogShows(Of frmPdfDownload)(
                    Sub(dlg)
                        ' The two due files are a few bytes each, far below 1 MB, yet the prompt
                        ' below says 1 MB because the size is rounded up.
                        Assert.Equal({"ar_en.pdf", "cv2_en.pdf"}, dlg.PdfFilesToDownload.Select(Function(f) f.PdfFileName).ToArray)
                        ' The prompt names the number of new files and their size, rounded up to whole MB.
                        Assert.StartsWith("There are 2 new or updated datasheets available for download. The total size is approximately 1 MB.", dlg.Controls.Find("lblPdfDownloadMessage", True)(0).Text)
                        ' Armed before the click, because the completion message box opens modally
                        ' inside the click's handler.
                        WhenDialogShows(Of Form)(Sub(f) f.Close(), listShown)
                        CType(dlg.Controls.Find("btnDownloadAndInstall", True)(0), Button).PerformClick()
                    End Sub)
                ' The click blocks while frmPdfDownload is shown modally; the timer armed above
                ' answers it.
                frm.mnuFileDownloadPdfs.PerformClick()

                Assert.Contains("2 Files Downloaded Successfully.", listShown.Single)
                ' The main form is enabled again once the download is done.
                Assert.True(frm.Enabled)
            End Using
            Assert.Equal("%PDF-1.4 cv2_en.pdf", File.ReadAllText(Path.Combine(strLocalPdfs, "cv2_en.pdf")))
            ' Downloaded files take the server's write time rather than the download time, so the
            ' next comparison sees them as current.
            Assert.Equal(#3/5/2024 10:20:30 AM#, File.GetLastWriteTime(Path.Combine(strLocalPdfs, "cv2_en.pdf")))
            Assert.Equal("%PDF-1.4 ar_en.pdf", File.ReadAllText(Path.Combine(strLocalPdfs, "ar_en.pdf")))
            Assert.Equal(#2/10/2024 9:15:45 AM#, File.GetLastWriteTime(Path.Combine(strLocalPdfs, "ar_en.pdf")))
            Assert.Equal("current", File.ReadAllText(Path.Combine(strLocalPdfs, "cv2_ar24.pdf")))
            ' Only the three datasheets are in the folder, with no other file left behind by the
            ' download.
            Assert.Equal(3, Directory.GetFiles(strLocalPdfs).Length)

            ' Everything is now current; with the server gone the menu reports the connection error instead.
            Dim dlgAgain As New frmPdfDownload
            Dim strError As String = String.Empty
            ' With nothing due, Initialize returns False and leaves the error empty.
            Assert.False(dlgAgain.Initialize(strError, True))
            Assert.Equal("", strError)
            ' A port with nothing listening: the same call now fails with an error text and leaves
            ' the list empty.
            PointProgramAt("http://127.0.0.1:" & FreePort())
            Assert.False(dlgAgain.Initialize(strError, True))
            Assert.NotEqual("", strError)
            Assert.Empty(DalvirixGlobals.Current.PdfFileList)
        Finally
            ResetProgram()
        End Try
    End Sub

    ''' <summary>Answers one request per entry of the list with that text, on a free port.</summary>
    Private Shared Function ServeTexts(ParamArray arrTexts As String()) As String
        ' Each GetContext blocks until the next request, so the texts are served one per request
        ' in order, and the listener stops after the last one.
        Dim strUrl As String = "http://127.0.0.1:" & FreePort()
        Dim listener As New HttpListener
        listener.Prefixes.Add(strUrl & "/")
        listener.Start()
        Dim thr As New Thread(
            Sub()
                For Each strText As String In arrTexts
                    Dim ctx As HttpListenerContext = listener.GetContext()
                    Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(strText)
                    ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
                    ' Closing the response ends that reply, so the caller sees exactly these bytes
                    ' as the body.
                    ctx.Response.Close()
                Next
                listener.Stop()
            End Sub) With {.IsBackground = True}
        thr.Start()
        Return strUrl
    End Function

    <Fact>
    Public Sub ServerFileListTakesCompleteRecordsOnlyWhenTheListEndsWithTheSeparator()
        StartServer()
        Try
            ' Records are split at "|||" and fields at ','. In the first reply "short,1" is
            ' dropped for having too few fields, while B's extra fourth field is ignored. The
            ' second reply has no trailing separator and the third is empty.
            PointProgramAt(ServeTexts("A.pdf,123456,2024-01-31 10:00:00|||short,1|||B.pdf,2048,2024-02-01 00:00:00,extra|||",
                                      "A.pdf,123456,2024-01-31 10:00:00|||B.pdf,2048,2024-02-01 00:00:00", ""))
            Dim lst As PdfFileList = PdfFileList.GetServerFileList()
            Assert.Equal({"A.pdf", "B.pdf"}, lst.Select(Function(f) f.PdfFileName).ToArray)
            Assert.Equal({123456L, 2048L}, lst.Select(Function(f) f.PdfFileSize).ToArray)
            Assert.Equal({#1/31/2024 10:00:00 AM#, #2/1/2024#}, lst.Select(Function(f) f.PdfFileDateServer).ToArray)
            ' 123456 + 2048 = 125504.
            Assert.Equal(125504L, lst.TotalFileSize)
            ' The lookup ignores case and returns the same entry object, not a copy.
            Assert.Same(lst(1), lst.FindByPdfFileName("b.PDF"))

            ' The second reply lacks the closing separator, so none of its records are taken; the
            ' third is empty.
            Assert.Empty(PdfFileList.GetServerFileList())
            Assert.Empty(PdfFileList.GetServerFileList())
        Finally
            ResetProgram()
        End Try
    End Sub

    <Fact>
    Public Sub AFileIsDownloadedWhenMissingOrOlderLocallyButNotWhenCurrentOrNewer()
        StartServer()
        Try
            ' Four entries share one server date: missing, one second older, equal and one day
            ' newer locally; only the first two are due.
            Dim dtServer As DateTime = #3/5/2024 10:20:30 AM#
            PutFile(strLocalPdfs, "older.pdf", dtServer.AddSeconds(-1))
            PutFile(strLocalPdfs, "same.pdf", dtServer)
            PutFile(strLocalPdfs, "newer.pdf", dtServer.AddDays(1))
            Dim lst As New PdfFileList
            For Each strName As String In {"missing.pdf", "older.pdf", "same.pdf", "newer.pdf"}
                lst.Add(New PdfFileListEntry(strName, dtServer, 10))
            Next
            Assert.Equal({"missing.pdf", "older.pdf"}, lst.FilesToDownload.Select(Function(f) f.PdfFileName).ToArray)
            ' ExistsLocally is False for the entry with no local file.
            Assert.False(lst(0).ExistsLocally)

            ' A file that arrives later, e.g. copied in by hand, drops out at the next look.
            PutFile(strLocalPdfs, "missing.pdf", dtServer)
            ' FilesToDownload looks at the disk on each call rather than keeping its first result.
            Assert.Equal({"older.pdf"}, lst.FilesToDownload.Select(Function(f) f.PdfFileName).ToArray)
        Finally
            ResetProgram()
        End Try
    End Sub

    <Fact>
    Public Sub DatasheetIsFetchedWhenMissingAndAFailedFetchIsReported()
        StartServer()
        Try
            PutFile(strServerPdfs, "cv2_ar24.pdf", #12/24/2023 8:00:00 AM#)
            PutFile(strLocalPdfs, "local_only.pdf", #1/1/2024#)
            ' With the server list loaded, the program knows cv2_ar24.pdf can be fetched.
            DalvirixGlobals.Current.PdfFileList = PdfFileList.GetServerFileList()

            Dim strExpected As String = Path.Combine(strLocalPdfs, "cv2_ar24.pdf")
            ' A listed file that is missing locally is downloaded on request and its local path
            ' returned, with the server's write time.
            Assert.Equal(strExpected, DalvirixGlobals.Current.GetPdfFileLocalPath("cv2_ar24.pdf"))
            Assert.Equal(#12/24/2023 8:00:00 AM#, File.GetLastWriteTime(strExpected))
            ' A file that exists only locally is returned as is; a file found neither locally nor
            ' in the list gives an empty string.
            Assert.Equal(Path.Combine(strLocalPdfs, "local_only.pdf"), DalvirixGlobals.Current.GetPdfFileLocalPath("local_only.pdf"))
            Assert.Equal("", DalvirixGlobals.Current.GetPdfFileLocalPath("nowhere.pdf"))

            ' Listed but the server is gone: the progress form reports the failure and nothing is returned.
            File.Delete(strExpected)
            PointProgramAt("http://127.0.0.1:" & FreePort())
            Dim listShown As New List(Of String)
            ' Armed before the call, because the failure message opens modally while
            ' GetPdfFileLocalPath runs.
            WhenDialogShows(Of Form)(Sub(f) f.Close(), listShown)
            Assert.Equal("", DalvirixGlobals.Current.GetPdfFileLocalPath("cv2_ar24.pdf"))
            ' Trim removes any whitespace around the message before the prefix is compared.
            Assert.StartsWith("Unable to download cv2_ar24.pdf: ", listShown.Single.Trim)
        Finally
            ResetProgram()
        End Try
    End Sub

    <Fact>
    Public Sub UpdateCheckOffersTheLatestLaterVersionOfTheRegionOnly()
        StartServer()
        Try
            ' Three EU builds and a later AP build: the AP build is skipped as another region, and
            ' 3.10.300 wins over 3.10.280 and 3.10.200.
            For Each strName As String In {"Dalvirix SelectPro EU v3.10.200.zip", "Dalvirix SelectPro EU v3.10.300.zip", "Dalvirix SelectPro EU v3.10.280.zip", "Dalvirix SelectPro AP v3.11.0.zip"}
                PutFile(strServerDownloads, strName, #6/1/2024#)
            Next
            Using frm As New frmDownloadLatestVersion
                Assert.True(frm.CheckForUpdates())
                Assert.Equal("3.10.300", frm.LatestVersionNumber)
                ' The link is the server URL, /Downloads/ and the file name, with its spaces left
                ' as they are.
                Assert.Equal(strServerUrl & "/Downloads/Dalvirix SelectPro EU v3.10.300.zip", frm.HttpFilePath)
            End Using

            ' Only 3.10.200 remains, and the check returns False, so that build is not later than
            ' the running one.
            File.Delete(Path.Combine(strServerDownloads, "Dalvirix SelectPro EU v3.10.300.zip"))
            File.Delete(Path.Combine(strServerDownloads, "Dalvirix SelectPro EU v3.10.280.zip"))
            Using frm As New frmDownloadLatestVersion
                Assert.False(frm.CheckForUpdates())
            End Using
            ' With no server the check returns False rather than throwing.
            PointProgramAt("http://127.0.0.1:" & FreePort())
            Using frm As New frmDownloadLatestVersion
                Assert.False(frm.CheckForUpdates())
            End Using
        Finally
            ResetProgram()
        End Try
    End Sub

    <Fact>
    Public Sub StartAfterAnUpdateTakesTheNewUpdaterAndClearsTheFlagBeforeTheUpdateCheck()
        StartServer()
        ' The updater folder sits under the application path, so it is deleted in Finally rather
        ' than by ResetProgram.
        Dim strUpdateApp As String = Path.Combine(DalvirixGlobals.Current.ApplicationPath(False), "UpdateApp")
        Try
            ' As the updater leaves the program folder after Download: the new version unpacked and the flag set.
            Dim strNewUpdater As String = Path.Combine(strUpdateApp, "Unzipped", "Dalvirix SelectPro", "UpdateApp")
            Directory.CreateDirectory(strNewUpdater)
            File.WriteAllText(Path.Combine(strNewUpdater, "Dalvirix SelectPro Updater.exe.config"), "new")
            ' The old updater with a library the new one no longer has.
            File.WriteAllText(Path.Combine(strUpdateApp, "Dalvirix SelectPro Updater.exe"), "old")
            File.WriteAllText(Path.Combine(strUpdateApp, "OldUpdaterHelper.dll"), "old")
            ' The downloaded flag is set, and the PDF entry is True so no startup PDF prompt comes
            ' first (the last test shows "do not ask again" storing True).
            DalvirixGlobals.Current.IniFile.WriteEntry("Download", "NewVersionDownloaded", "true")
            DalvirixGlobals.Current.IniFile.WriteEntry("Application", "TrapExceptions", "False")
            DalvirixGlobals.Current.IniFile.WriteEntry("PDF Downloads", frmPdfDownload.IniFileCheckAfterEntry, "True")
            ' A later EU build, so the start offers an update.
            PutFile(strServerDownloads, "Dalvirix SelectPro EU v3.11.2.zip", #6/1/2024#)

            Dim lstAtPrompt As New List(Of String)
            WhenDialogShows(Of frmDisclaimer)(Sub(dlg) CType(dlg.Controls.Find("btnAccept", True)(0), Button).PerformClick())
            WhenDialogShows(Of frmDownloadLatestVersion)(
                Sub(dlg)
                    ' Records the state when the update prompt appears: the flag already reset,
                    ' the new config copied in, the old helper library gone.
                    lstAtPrompt.Add(DalvirixGlobals.Current.IniFile.ReadEntry("Download", "NewVersionDownloaded"))
                    lstAtPrompt.Add(File.Exists(Path.Combine(strUpdateApp, "Dalvirix SelectPro Updater.exe.config")).ToString)
                    lstAtPrompt.Add(File.Exists(Path.Combine(strUpdateApp, "OldUpdaterHelper.dll")).ToString)
                    ' The old updater was removed and no new one came: Download reports it missing and the prompt stays.
                    WhenDialogShows(Of Form)(Sub(f) f.Close())
                    CType(dlg.Controls.Find("btnDownload", True)(0), Button).PerformClick()
                    ' Still visible after the failed Download.
                    lstAtPrompt.Add(dlg.Visible.ToString)
                    ' Armed before Cancel, because Cancel lets the start go on to the main form,
                    ' whose loop runs until that form closes.
                    WhenDialogShows(Of frmValveSizer)(
                        Sub(frm)
                            frm.AlreadyPromptUserToSave = True
                            frm.Close()
                        End Sub)
                    CType(dlg.Controls.Find("btnCancel", True)(0), Button).PerformClick()
                End Sub)
            ' Runs the whole start; every dialog is answered by the timers armed above, and Main
            ' returns once the main form closes.
            Program.Main()

            Assert.Equal({"false", "True", "False", "True"}, lstAtPrompt.ToArray)
            Assert.Equal("false", DalvirixGlobals.Current.IniFile.ReadEntry("Download", "NewVersionDownloaded"))
        Finally
            ' Puts back False so later starts show the PDF prompt again.
            DalvirixGlobals.Current.IniFile.WriteEntry("PDF Downloads", frmPdfDownload.IniFileCheckAfterEntry, "False")
            Directory.Delete(strUpdateApp, True)
            ResetProgram()
        End Try
    End Sub

    <Fact>
    Public Sub StartOpenedWithoutPdfDownloadClosesTheSplashAndKeepsTheChoice()
        StartServer()
        Try
            PutFile(strServerPdfs, "cv2_en.pdf", #3/5/2024#)
            ' False lets the start show the PDF prompt, since the server has a datasheet missing
            ' locally.
            DalvirixGlobals.Current.IniFile.WriteEntry("PDF Downloads", frmPdfDownload.IniFileCheckAfterEntry, "False")
            DalvirixGlobals.Current.IniFile.WriteEntry("Application", "TrapExceptions", "False")
            Dim lstSplashOpen As New List(Of Boolean)
            WhenDialogShows(Of frmDisclaimer)(Sub(dlg) CType(dlg.Controls.Find("btnAccept", True)(0), Button).PerformClick())
            WhenDialogShows(Of frmPdfDownload)(
                Sub(dlg)
                    CType(dlg.Controls.Find("chkPdfDoNotAskAgain", True)(0), CheckBox).Checked = True
                    WhenDialogShows(Of frmValveSizer)(
                        Sub(frm)
                            ' Records whether the splash form is still open when the main form
                            ' shows.
                            lstSplashOpen.Add(Application.OpenForms.OfType(Of splashDalvirixV2).Any)
                            frm.AlreadyPromptUserToSave = True
                            frm.Close()
                        End Sub)
                    CType(dlg.Controls.Find("btnOpenWithOutDownload", True)(0), Button).PerformClick()
                End Sub)
            Program.Main()

            Assert.Equal({False}, lstSplashOpen.ToArray)
            ' "Do not ask again" is kept as True.
            Assert.True(DalvirixGlobals.Current.IniFile.ReadBoolean("PDF Downloads", frmPdfDownload.IniFileCheckAfterEntry, False))
        Finally
            DalvirixGlobals.Current.IniFile.WriteEntry("PDF Downloads", frmPdfDownload.IniFileCheckAfterEntry, "False")
            ResetProgram()
        End Try
    End Sub

    <Fact>
    Public Sub EmailButtonWritesAMailWithTheScheduleAndWorkbookAttached()
        StartServer()
        Try
            Using frm As frmValveSizer = OpenMainFormWithAssembly()
                Dim proj As DalvirixProject = DalvirixGlobals.Current.Project
                proj.OverrideCustomerInformationFields = True
                ' Each entry is "name=value", split at '='.
                For Each strField As String In {"CustomerCompany=Acme", "CustomerAddress1=1 Main St", "CustomerCity=Basel", "CustomerState=BS", "CustomerZip=4000", "CustomerCountry=CH", "CustomerNumber=12345", "DalvirixEmail=sales@example.com"}
                    proj.SetCustomerInformationField(strField.Split("="c)(0), strField.Split("="c)(1))
                Next
                ' Starting a second early allows for coarse file times and still excludes older
                ' mails in the temp folder.
                Dim dtStart As DateTime = DateTime.Now.AddSeconds(-1)
                frm.uctDalvirixSchedule.btnSendEmail.PerformClick()

                ' The mail's name is built from the customer number and project name; Single fails
                ' if no mail or more than one was written since dtStart.
                Dim fiMail As FileInfo = New DirectoryInfo(Path.GetTempPath()).GetFiles("RFQ_ Customer _12345, Project Plant Room *.eml").Where(Function(f) f.LastWriteTime >= dtStart).Single
                Dim strMail As String = File.ReadAllText(fiMail.FullName)
                fiMail.Delete()
                Assert.Contains("To: sales@example.com", strMail)
                Assert.Contains("Subject: RFQ: Customer #12345, Project Plant Room", strMail)
                Assert.Contains("filename=""Plant Room.bel""", strMail)
                Assert.Contains("filename=""Plant Room.xls""", strMail)
                ' The temporary attachment files are removed once the mail is written.
                Assert.False(File.Exists(Path.Combine(DalvirixGlobals.Current.TempFilePath(False), "Plant Room.bel")))
            End Using
        Finally
            ResetProgram()
        End Try
    End Sub

    <Fact>
    Public Sub MediaButtonZipsTheDatasheetsOfTheScheduleRows()
        StartServer()
        Try
            PutFile(strServerPdfs, "cv2_en.pdf", #3/5/2024 10:20:30 AM#)
            PutFile(strServerPdfs, "ar_en.pdf", #2/10/2024 9:15:45 AM#)
            ' A new user has no media folder yet.
            Directory.Delete(strMedia)
            Using frm As frmValveSizer = OpenMainFormWithAssembly()
                Dim listShown As New List(Of String)
                ' Answers the one message by Yes, or by OK if it has no Yes button.
                WhenDialogShows(Of Form)(Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = "Yes" OrElse b.Text = "OK").PerformClick(), listShown)
                ' Yes to the question hands the media folder to the viewer.
                Assert.Equal(strMedia & Path.DirectorySeparatorChar, TestEnvironment.OpenedInViewer(Sub() frm.uctDalvirixSchedule.btnMediaDownload.PerformClick()))
                ' The message is the translated msgZipped1 text, two line breaks, then the zip's
                ' path.
                Assert.StartsWith(DalvirixTextTranslations.GetText("msgZipped1", "") & vbCrLf & vbCrLf & Path.Combine(strMedia, "Plant Room.zip"), listShown.Single)
                Assert.EndsWith("Do you want to open the folder?", listShown.Single)
            End Using
            Using zip As New ZipArchive(File.OpenRead(Path.Combine(strMedia, "Plant Room.zip")))
                ' The entries are sorted, so their order in the zip does not matter; they are the
                ' row's two datasheets fetched from the server.
                Assert.Equal({"ar_en.pdf", "cv2_en.pdf"}, zip.Entries.Select(Function(e) e.FullName).OrderBy(Function(s) s).ToArray)
            End Using
            ' The media folder holds only the zip, not loose copies of the datasheets.
            Assert.Equal({"Plant Room.zip"}, Directory.GetFiles(strMedia).Select(Function(f) Path.GetFileName(f)).ToArray)
        Finally
            ResetProgram()
        End Try
    End Sub

End Class
