Imports Aldenor.Data
Imports Aldenor.Windows.Forms

''' <summary>
''' The start: globals, exception trap, splash, database, first-run region, disclaimer, update and
''' PDF checks, then the main form.
''' </summary>
Public Module Program

    ''' <summary>
    ''' Main looks for this file beside the program to tell a first run, before DalvirixGlobals gets
    ''' the same name.
    ''' </summary>
    Public Const INI_FILE_NAME As String = "Dalvirix.ini"

    <STAThread>
    Public Sub Main()
        ' WinForms requires both calls before the first window exists, so they come before the
        ' splash and every dialog.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        ' The constructor writes Region to the INI file, so the first run is told apart before.
        Dim boolFirstRun As Boolean = Not SwFile.FileExists(SwFile.ApplicationPathWithTrailingSlash & INI_FILE_NAME)
        DalvirixGlobals.Current = New DalvirixGlobals(DalvirixGlobals.ApplicationLocale.Windows, True, INI_FILE_NAME)

        ' When trapping is on, ThreadException catches UI-thread exceptions and UnhandledException
        ' catches the rest; both go to the same dialog.
        If DalvirixGlobals.Current.TrapExceptions Then
            AddHandler Application.ThreadException, Sub(sender, e) ShowApplicationException(e.Exception)
            AddHandler AppDomain.CurrentDomain.UnhandledException, Sub(sender, e) ShowApplicationException(CType(e.ExceptionObject, Exception))
        End If

        Dim splash As New splashDalvirixV2
        splash.Show()
        ' Pumps messages once so the splash paints before the database open blocks the thread.
        Application.DoEvents()

        Dim strError As String = OpenDatabase()
        ' Without a database the main form is never built; the splash closes first so the error is
        ' not hidden behind it.
        If strError <> String.Empty Then
            splash.Close()
            SwMessageBox.ShowError(strError)
            Exit Sub
        End If

        If boolFirstRun Then
            Dim frmRegion As New frmSelectRegionLanguage
            frmRegion.Initialize(False)
            ' The region dialog runs before the disclaimer and the update check, which use the
            ' region's texts.
            frmRegion.ShowDialog(splash)
        End If

        Dim frmEula As New frmDisclaimer
        ' Any result other than OK ends the program before the main form exists.
        If frmEula.ShowDialog(splash) <> DialogResult.OK Then
            splash.Close()
            Exit Sub
        End If

        Dim frmUpdate As New frmDownloadLatestVersion
        frmUpdate.UpdateUpdater()
        ' The dialog only shows when an update is found, and accepting it ends the program.
        If frmUpdate.CheckForUpdates() AndAlso frmUpdate.ShowDialog(splash) = DialogResult.OK Then
            splash.Close()
            Exit Sub
        End If

        Dim frmPdfs As New frmPdfDownload
        If frmPdfs.Initialize(strError, False) Then frmPdfs.ShowDialog(splash)

        ' The main form is built while the splash still shows; Application.Run returns when the
        ' main form closes.
        Dim frmMain As frmValveSizer = CreateMainForm()
        splash.Close()
        Application.Run(frmMain)
    End Sub

    Public Function CreateMainForm() As frmValveSizer
        Dim frmMain As New frmValveSizer
        frmMain.Initialize()
        DalvirixGlobals.Current.MainForm = frmMain
        Return frmMain
    End Function

    ''' <summary>
    ''' Connects to the working copy of the region's database in ResourcesFolder, copied from the
    ''' original beside the program when missing. Returns error text, "" on success.
    ''' </summary>
    Public Function OpenDatabase() As String
        Dim strRegion As String = DalvirixGlobals.Current.Region.ToString
        Dim strOriginal As String = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Dalvirix_Original " & strRegion & ".mdb"
        Dim strWorking As String = DalvirixGlobals.Current.ResourcesFolder() & "Dalvirix " & strRegion & ".mdb"
        ' An existing working copy is reused as is, so the original is copied only on the first
        ' start of a region.
        If Not SwFile.FileExists(strWorking) Then
            SwDirectory.DirectoryEnsureExists(DalvirixGlobals.Current.ResourcesFolder())
            Dim strError As String = SwFile.FileCopy(strOriginal, strWorking, True)
            If strError <> String.Empty Then Return strError
        End If
        DalvirixGlobals.Current.SetConnection(New SwDbConnection(strWorking) With {.NetProvider = SwDbNetProvider.Ace})
        Return String.Empty
    End Function

    Private Sub ShowApplicationException(ex As Exception)
        ' The full exception is written first, and the dialog shows only its message.
        DalvirixGlobals.WriteLine(ex.ToString)
        Dim frm As New frmApplicationException
        frm.lblApplicationExceptionMessage.Text = ex.Message
        frm.ShowDialog()
    End Sub

End Module
