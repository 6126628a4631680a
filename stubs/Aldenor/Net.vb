' Stands in for the Aldenor framework (Aldenor.Net): web downloads and mail.
Imports System.Net
Imports System.Net.Mail

Namespace Aldenor.Net

    Public Class SwNet

        ''' <summary>The text at url, or "" with strError set.</summary>
        Public Shared Function DownloadFileAsString(url As String, ByRef strError As String, Optional o As Object = Nothing, Optional proxy As IWebProxy = Nothing, Optional timeout As Integer = Integer.MinValue) As String
            strError = ""
            Try
                Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
                If proxy IsNot Nothing Then request.Proxy = proxy
                If timeout > 0 Then request.Timeout = timeout
                Using response As WebResponse = request.GetResponse(), reader As New System.IO.StreamReader(response.GetResponseStream())
                    Return reader.ReadToEnd()
                End Using
            Catch ex As Exception
                strError = ex.Message
                Return ""
            End Try
        End Function

    End Class

    Public Class SwMail

        ''' <summary>Sends the message through smtpHost ("" = the host configured in system.net/mailSettings); the error text or "".</summary>
        Public Shared Function SendMail(msg As MailMessage, smtpHost As String) As String
            Try
                Using client As SmtpClient = If(String.IsNullOrEmpty(smtpHost), New SmtpClient(), New SmtpClient(smtpHost))
                    client.Send(msg)
                End Using
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

    End Class

    Public Class SwWebRequestParameters

        Public Sub New(url As String, user As String, password As String, timeoutMs As Integer, localFile As String, o1 As Object, Optional o2 As Object = Nothing, Optional b As Boolean = False)
            Me.Url = url
            Me.User = user
            Me.Password = password
            Me.TimeoutMs = timeoutMs
            Me.LocalFile = localFile
        End Sub

        Friend ReadOnly Property Url As String
        Friend ReadOnly Property User As String
        Friend ReadOnly Property Password As String
        Friend ReadOnly Property TimeoutMs As Integer
        Friend ReadOnly Property LocalFile As String

    End Class

    Public Class SwWebRequest

        ''' <summary>Downloads the URL to LocalFile ("" = fetch only); False with strError set on failure.</summary>
        Public Shared Function MakeWebRequestToBinaryFile(p As SwWebRequestParameters, ByRef strError As String) As Boolean
            strError = ""
            Try
                Dim request As HttpWebRequest = DirectCast(WebRequest.Create(p.Url), HttpWebRequest)
                If p.TimeoutMs > 0 Then request.Timeout = p.TimeoutMs
                If p.User <> "" Then request.Credentials = New NetworkCredential(p.User, p.Password)
                Using response As WebResponse = request.GetResponse(), stream As System.IO.Stream = response.GetResponseStream(), buffer As New System.IO.MemoryStream()
                    stream.CopyTo(buffer)
                    If p.LocalFile <> "" Then
                        Dim path As String = IO.SwFile.LocalPath(p.LocalFile)
                        Dim folder As String = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(path))
                        System.IO.Directory.CreateDirectory(folder)
                        System.IO.File.WriteAllBytes(path, buffer.ToArray())
                    End If
                End Using
                Return True
            Catch ex As Exception
                strError = ex.Message
                Return False
            End Try
        End Function

    End Class

End Namespace
