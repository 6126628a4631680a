' Stand-in for the PDF and update web server: answers the PDF file list, the PDF files of folder EU-Global, and the
' version list and files (the update zips) of the downloads folder, from real folders on disk.
' Usage: mono PdfServer.exe <port> <pdfFolder> [<downloadsFolder>]   (downloadsFolder defaults to <pdfFolder>/Downloads;
' its folder name is the URL segment, so app.config DalvirixDownloadsFolder must match it)
Imports System.Globalization

Public Module PdfServer

    Private Const DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss"
    Private Const PDF_REGION_FOLDER As String = "EU-Global"

    Private strPdfFolder As String
    Private strDownloadsFolder As String
    Private strDownloadsSegment As String

    Public Function Main(args As String()) As Integer
        Dim intPort As Integer
        If args.Length < 2 OrElse Not Integer.TryParse(args(0), intPort) OrElse Not Directory.Exists(args(1)) Then
            Console.Error.WriteLine("Usage: mono PdfServer.exe <port> <pdfFolder> [<downloadsFolder>]")
            Return 1
        End If

        strPdfFolder = Path.GetFullPath(args(1))
        strDownloadsFolder = If(args.Length > 2, Path.GetFullPath(args(2)), Path.Combine(strPdfFolder, "Downloads"))
        strDownloadsSegment = Path.GetFileName(strDownloadsFolder.TrimEnd(Path.DirectorySeparatorChar))

        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & intPort & "/")
        listener.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & intPort & "  PDFs: " & strPdfFolder & "  /" & strDownloadsSegment & "/: " & strDownloadsFolder)

        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Answer(ctx)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
                Try
                    ctx.Response.StatusCode = 500
                Catch
                End Try
            Finally
                Try
                    ctx.Response.Close()
                Catch
                End Try
            End Try
        Loop
    End Function

    Private Sub Answer(ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        Dim segments As String() = req.Url.AbsolutePath.Trim("/"c).Split("/"c).Select(Function(s) Uri.UnescapeDataString(s)).ToArray()
        Dim strPath As String = String.Join("/", segments)
        Console.WriteLine(req.HttpMethod & " " & req.RawUrl)

        If req.HttpMethod <> "GET" Then
            ctx.Response.StatusCode = 405
        ElseIf strPath.Equals("PdfFiles.aspx", StringComparison.OrdinalIgnoreCase) AndAlso req.QueryString("GetFileList") = "true" AndAlso req.QueryString("RegionLanguage") = PDF_REGION_FOLDER Then
            SendText(ctx, BuildList(strPdfFolder, True, "|||", True))
        ElseIf segments.Length = 3 AndAlso segments(0) = "Pdf Files" AndAlso segments(1) = PDF_REGION_FOLDER Then
            SendFile(ctx, strPdfFolder, segments(2))
        ElseIf segments.Length = 2 AndAlso segments(0) = strDownloadsSegment AndAlso segments(1).Equals("ListVersions.aspx", StringComparison.OrdinalIgnoreCase) Then
            SendText(ctx, BuildList(strDownloadsFolder, False, "<br/>", False))
        ElseIf segments.Length = 2 AndAlso segments(0) = strDownloadsSegment Then
            'the update download itself (frmDownloadLatestVersion.HttpFilePath)
            SendFile(ctx, strDownloadsFolder, segments(1))
        Else
            ctx.Response.StatusCode = 404
        End If
    End Sub

    ''' <summary>
    ''' One "name,size,date" record per file of the folder (names with a comma are left out: the client splits on it).
    ''' </summary>
    Private Function BuildList(strFolder As String, boolPdfOnly As Boolean, strSeparator As String, boolTrailingSeparator As Boolean) As String
        If Not Directory.Exists(strFolder) Then Return String.Empty
        Dim lstRecords As New List(Of String)
        For Each fi As FileInfo In New DirectoryInfo(strFolder).GetFiles().OrderBy(Function(f) f.Name, StringComparer.OrdinalIgnoreCase)
            If boolPdfOnly AndAlso Not fi.Extension.Equals(".pdf", StringComparison.OrdinalIgnoreCase) Then Continue For
            If fi.Name.Contains(",") OrElse fi.Name.Contains(strSeparator) Then Continue For
            lstRecords.Add(fi.Name & "," & fi.Length & "," & fi.LastWriteTime.ToString(DATE_FORMAT, CultureInfo.InvariantCulture))
        Next
        If lstRecords.Count = 0 Then Return String.Empty
        Return String.Join(strSeparator, lstRecords) & If(boolTrailingSeparator, strSeparator, String.Empty)
    End Function

    Private Sub SendText(ctx As HttpListenerContext, strText As String)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(strText)
        ctx.Response.ContentType = "text/plain; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Sub SendFile(ctx As HttpListenerContext, strFolder As String, strName As String)
        Dim strFile As String = Path.Combine(strFolder, strName)
        If strName = String.Empty OrElse strName <> Path.GetFileName(strName) OrElse strName.Contains("\") OrElse strName.StartsWith(".") OrElse Not File.Exists(strFile) Then
            ctx.Response.StatusCode = 404
            Return
        End If
        Dim bytes As Byte() = File.ReadAllBytes(strFile)
        ctx.Response.ContentType = If(strName.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase), "application/pdf", "application/octet-stream")
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

End Module
