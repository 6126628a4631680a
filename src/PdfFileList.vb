Imports Aldenor
Imports Aldenor.IO
Imports Aldenor.Types
Imports Aldenor.Net
Imports System.Linq

''' <summary>
''' One PDF as advertised by the server, with its server timestamp and size, plus the write time of
''' the local copy; EmptyDate marks an unknown or absent date.
''' </summary>
Public Class PdfFileListEntry
    Public PdfFileName As String = String.Empty
    Public PdfFileDateServer As DateTime = Types.SwDate.EmptyDate
    Public PdfFileDateLocal As DateTime = Types.SwDate.EmptyDate
    Public PdfFileSize As Long

    ''' <summary>
    ''' Local presence is inferred from the cached date, so it is only current after
    ''' GetLocalFileDate has run.
    ''' </summary>
    Public Function ExistsLocally() As Boolean
        Return Types.SwDate.IsNotEmptyDate(PdfFileDateLocal)
    End Function

    ''' <summary>
    ''' Refreshes the local date first, then reports True when there is no local copy or the local
    ''' copy is older than the server timestamp.
    ''' </summary>
    Public Function NewerFileExistsOnServer() As Boolean
        GetLocalFileDate()

        Return ((Not ExistsLocally()) OrElse (SwDate.IsBefore(PdfFileDateLocal, PdfFileDateServer)))
    End Function

    Public Function LocalFileFullPath() As String
        Return IO.SwFile.FileSpecWithTrailingSlash(DalvirixGlobals.Current.PdfFilesFolder) & PdfFileName
    End Function

    Public Sub GetLocalFileDate()
        If Not SwFile.FileExists(LocalFileFullPath()) Then
            PdfFileDateLocal = Types.SwDate.EmptyDate
        Else
            PdfFileDateLocal = Aldenor.IO.SwFile.FileGetLastWriteTime(LocalFileFullPath())
        End If
    End Sub

    ''' <summary>
    ''' Built from a server listing entry; reads the local file date immediately so ExistsLocally is
    ''' meaningful straight away.
    ''' </summary>
    Public Sub New(strFileName As String, dtFileDateServer As DateTime, intFileSize As Long)
        PdfFileName = strFileName
        PdfFileDateServer = dtFileDateServer
        PdfFileSize = intFileSize

        GetLocalFileDate()
    End Sub

    ''' <summary>
    ''' Leaves both dates empty and the size 0, and does not touch the disk.
    ''' </summary>
    Public Sub New(strFileName As String)
        PdfFileName = strFileName
    End Sub

    Public Function DownloadBinaryFile() As String
        Dim strError As String = String.Empty

        'Download file from the server and save in PDF directory
        strError = GetServerFile()

        Return strError
    End Function

    ''' <summary>
    ''' Downloads into the local PDF folder and returns an error text, empty on success.
    ''' </summary>
    Private Function GetServerFile() As String
        Dim strError As String = String.Empty

        ' The URL always uses the EU-Global folder, matching GetServerFolder.
        Dim strUrl As String = IO.SwFile.AppSetting("DalvirixPdfServerUrl", "") & "/Pdf Files/EU-Global/" & PdfFileName
        Dim params As New SwWebRequestParameters(strUrl, String.Empty, String.Empty, 30000, LocalFileFullPath(), Nothing, Nothing, False)
        Dim blnSuccess As Boolean = SwWebRequest.MakeWebRequestToBinaryFile(params, strError)
        If Not blnSuccess Then
            'file wasn't downloaded
        Else
            'Set File Date correctly
            If Not Types.SwDate.IsEmptyDate(PdfFileDateServer) Then
                ' Stamping the download with the server date makes the dates equal, so
                ' NewerFileExistsOnServer returns False until the server copy changes.
                strError = IO.SwFile.FileSetLastWriteTime(LocalFileFullPath, PdfFileDateServer)
            End If

            If strError <> String.Empty Then
                'Unable to set file date
            End If
        End If

        Return strError
    End Function

    Public Function GetServerFilePath(intLanguage As DalvirixLanguage) As String
        Dim strPdfFilePath As String = IO.SwFile.AppSetting("DalvirixPdfServerUrl", "") & "/Pdf Files/"
        strPdfFilePath &= PdfFileList.GetServerFolder(intLanguage)
        strPdfFilePath &= "/" & PdfFileName

        Return strPdfFilePath
    End Function

    ''' <summary>
    ''' Downloads through a progress form only when the server copy is newer; returns an empty
    ''' string if the user aborts or no local file exists afterwards.
    ''' </summary>
    Public Function EnsureLatestAndGetFullPath() As String
        If NewerFileExistsOnServer() Then
            Dim frmDownloadInProgress As New frmPdfDownloadProgress
            frmDownloadInProgress.Initialize(Me)
            frmDownloadInProgress.Show()
            Aldenor.Windows.Forms.SwForm.SetAlwaysOnTop(frmDownloadInProgress, True)
            frmDownloadInProgress.DownloadFile()
            If frmDownloadInProgress.Abort Then Return String.Empty
        End If

        If IO.SwFile.FileExists(LocalFileFullPath()) Then Return LocalFileFullPath() Else Return String.Empty
    End Function

End Class

Public Class PdfFileList
    Inherits List(Of PdfFileListEntry)

    ''' <summary>
    ''' Case-insensitive because both names are lower-cased before comparing; returns Nothing when
    ''' no entry matches.
    ''' </summary>
    Public Function FindByPdfFileName(strPdfFileName As String) As PdfFileListEntry
        strPdfFileName = strPdfFileName.ToLower

        For Each FileEntry As PdfFileListEntry In Me
            If FileEntry.PdfFileName.ToLower = strPdfFileName Then Return FileEntry
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Each call re-reads every entry's local file date as a side effect of
    ''' NewerFileExistsOnServer.
    ''' </summary>
    Public Function FilesToDownload() As PdfFileList
        Dim lstFilesToDownload As New PdfFileList

        For Each pdfFile As PdfFileListEntry In Me
            If pdfFile.NewerFileExistsOnServer() Then lstFilesToDownload.Add(pdfFile)
        Next

        Return lstFilesToDownload
    End Function

    ''' <summary>
    ''' Adds up the server-reported sizes, which are 0 for entries whose size failed to parse.
    ''' </summary>
    Public Function TotalFileSize() As Long
        Dim lngTotalFileSize As Long = 0L

        For Each pdfFile As PdfFileListEntry In Me
            lngTotalFileSize += pdfFile.PdfFileSize
        Next

        Return lngTotalFileSize
    End Function

    Public Sub UpdateLocalFileDates()
        For Each pdfFile As PdfFileListEntry In Me
            pdfFile.GetLocalFileDate()
        Next
    End Sub

    Public Shared Function GetServerFileList(Optional ByRef strError As String = "") As PdfFileList
        Return GetServerFileList(DalvirixGlobals.Current.Language, strError)
    End Function

    Public Shared Function GetServerFileList(intLanguage As DalvirixLanguage, Optional ByRef strError As String = "") As PdfFileList
        ' The listing request passes the folder name as the RegionLanguage query value.
        Dim strUrl As String = IO.SwFile.AppSetting("DalvirixPdfServerUrl", "") & "/PdfFiles.aspx?GetFileList=true&RegionLanguage="
        strUrl &= GetServerFolder(intLanguage)

        Return GetServerFileList(strUrl, strError)
    End Function

    ''' <summary>
    ''' The PDF file name at the end of a datasheet link (a URL or a path).
    ''' </summary>
    Public Shared Function PdfNameFromLink(strLink As String) As String
        ' Backslashes become slashes before the text after the last slash is taken, and percent
        ' escapes are decoded, so "%20" becomes a space.
        Return Uri.UnescapeDataString(SwString.StrRightAfterLastString(strLink.Replace("\", "/"), "/", strLink))
    End Function

    ''' <summary>
    ''' The language argument is ignored; every language maps to the same folder.
    ''' </summary>
    Public Shared Function GetServerFolder(intLanguage As DalvirixLanguage) As String
        'Ignore language - always use EU-Global for now
        Return "EU-Global"
    End Function

    ''' <summary>
    ''' Expects records joined by "|||" with a trailing "|||", each record being name,size,date; for
    ''' "a.pdf,1024,date|||" one entry named a.pdf of size 1024 is added.
    ''' </summary>
    Private Shared Function GetServerFileList(strUrl As String, ByRef strError As String) As PdfFileList
        Dim lstPdfFiles As New PdfFileList

        Dim params As New SwWebRequestParameters(strUrl, String.Empty, String.Empty, 30000, String.Empty, Nothing, Nothing, False)

        Dim strPdfServerFileList As String = Aldenor.Net.SwNet.DownloadFileAsString(strUrl, strError, , DalvirixGlobals.Current.GetProxy)
        If strPdfServerFileList = String.Empty Then
            'Unable to download PDF File List
        ElseIf strPdfServerFileList.EndsWith("|||") Then
            Dim lines As String() = strPdfServerFileList.Split(New String() {"|||"}, StringSplitOptions.RemoveEmptyEntries)
            For Each line As String In lines
                Dim items As String() = line.Split(","c)
                ' Records with fewer than three fields are skipped, and an unparsable size falls
                ' back to 0.
                If items.Length >= 3 Then
                    lstPdfFiles.Add(New PdfFileListEntry(items(0), SwDate.Parse(items(2), False), SwInteger.Parse(items(1), 0)))
                End If
            Next
        End If

        Return lstPdfFiles
    End Function

End Class
