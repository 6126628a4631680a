Imports Aldenor.IO
Imports Aldenor.Net

''' <summary>
''' Shows the download of a single PDF from the PDF server, the one-file counterpart of
''' frmPdfDownload. The caller shows the form, then calls DownloadFile, which closes it when done.
''' </summary>
Public Class frmPdfDownloadProgress

    ''' <summary>
    ''' Set when the user cancels; the caller then does not use the file.
    ''' </summary>
    Public Abort As Boolean
    Public Downloading As Boolean

    Private mvarPdfFile As PdfFileListEntry

    Public Sub Initialize(pdfFile As PdfFileListEntry)
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        mvarPdfFile = pdfFile
        lblPdfFileName.Text = pdfFile.PdfFileName
        Abort = False
    End Sub

    ''' <summary>
    ''' Downloads the entry into the PDF folder. The download runs beside the UI thread so the form
    ''' repaints and Cancel can be clicked; after Cancel the caller stops waiting and the file, if
    ''' it still arrives, is only used next time. A failed download is reported; any copy already
    ''' in the PDF folder stays.
    ''' </summary>
    Public Sub DownloadFile()
        Dim strError As String = String.Empty
        Abort = False
        Downloading = True

        SwDirectory.DirectoryEnsureExists(SwFile.FileSpecWithTrailingSlash(DalvirixGlobals.Current.PdfFilesFolder))

        Dim pdfFile As PdfFileListEntry = mvarPdfFile
        Dim thrDownload As New System.Threading.Thread(Sub() strError = pdfFile.DownloadBinaryFile())
        thrDownload.IsBackground = True
        thrDownload.Start()

        While thrDownload.IsAlive AndAlso Not Abort
            Application.DoEvents()
            System.Threading.Thread.Sleep(20)
        End While
        If Not Abort Then thrDownload.Join()

        Downloading = False

        If Not Abort AndAlso strError <> String.Empty Then
            MessageBox.Show(DalvirixTextTranslations.GetText("lblDownloadError", "") & " " & mvarPdfFile.PdfFileName & ": " & strError, DalvirixGlobals.Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Fetches one file from the PDF server into the media folder without showing anything; the
    ''' caller checks whether the file arrived.
    ''' </summary>
    Public Sub SimpleDownloadFile(strPdfFileName As String)
        Dim strError As String = String.Empty
        Dim pdfFile As New PdfFileListEntry(strPdfFileName)
        Dim strUrl As String = pdfFile.GetServerFilePath(DalvirixGlobals.Current.Language)
        Dim strLocalFile As String = DalvirixGlobals.Current.MediaFilesFolder & strPdfFileName

        SwDirectory.DirectoryEnsureExists(DalvirixGlobals.Current.MediaFilesFolder)

        Dim params As New SwWebRequestParameters(strUrl, String.Empty, String.Empty, 30000, strLocalFile, Nothing, Nothing, False)
        SwWebRequest.MakeWebRequestToBinaryFile(params, strError)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Abort = True
        btnCancel.Enabled = False
    End Sub

End Class
